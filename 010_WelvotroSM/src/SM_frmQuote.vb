' Declares the controls of a quote-editing form as fields of one part of a partial class that
' inherits JS_Form: a progress bar, buttons, text and memo boxes, combo boxes, date editors, a
' calculator edit, labels, a tab page, and two search controls, each declared beside a grid view.
' Every field is Friend WithEvents, so other code in the same assembly can reach it and any part
' of the class can attach handlers with Handles clauses. Assigning a new control to such a field
' moves those handlers to the new instance. No field is created or assigned here, so each stays
' Nothing until other code fills it.
Imports Welvotro.Libs
Imports Welvotro.EV.Events
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SM_frmQuote
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' prgSQ and pageDev are the only fields typed directly as DevExpress controls; every other
    ''' field uses a JS_ type from Welvotro.Libs.
    ''' </summary>
    Friend WithEvents prgSQ As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents btnRate As JS_Button
    Friend WithEvents txtStaffName As JS_TextBox
    Friend WithEvents txtObjectName1 As JS_TextBox
    Friend WithEvents cldExpDate As JS_DateEdit
    Friend WithEvents LabelControl19 As JS_Label
    Friend WithEvents nudOrglRate As JS_CalcEdit
    Friend WithEvents cmbOrglID As JS_Combo
    Friend WithEvents LabelControl6 As JS_Label
    Friend WithEvents cmbPaymentID As JS_Combo
    Friend WithEvents LabelControl10 As JS_Label
    Friend WithEvents LabelControl5 As JS_Label
    Friend WithEvents txtiAppName As JS_TextBox
    Friend WithEvents LabelControl3 As JS_Label
    Friend WithEvents btnAutoID As JS_Button
    Friend WithEvents txtMRowID As JS_TextBox
    Friend WithEvents cldQuoteDate As JS_DateEdit
    Friend WithEvents LabelControl9 As JS_Label
    Friend WithEvents txtiClosedName As JS_TextBox
    Friend WithEvents cmbiClosed As JS_Combo
    Friend WithEvents LabelControl8 As JS_Label
    Friend WithEvents LabelControl7 As JS_Label
    Friend WithEvents cmbiApp As JS_Combo
    Friend WithEvents cmbBranchID As JS_Combo
    Friend WithEvents LabelControl4 As JS_Label
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents txtQuoteID As JS_TextBox
    Friend WithEvents lbProjectID As JS_Label
    ''' <summary>
    ''' pageDev is a DevExpress XtraTabPage; declaring it as a field does not add it to any tab
    ''' control.
    ''' </summary>
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnAddr As JS_Button
    Friend WithEvents btnContent As JS_Button
    Friend WithEvents txtDevAddr As JS_MemoText
    Friend WithEvents txtDevMobile As JS_TextBox
    Friend WithEvents LabelControl17 As JS_Label
    Friend WithEvents txtDevTel As JS_TextBox
    Friend WithEvents LabelControl16 As JS_Label
    Friend WithEvents txtDevDriver As JS_TextBox
    Friend WithEvents LabelControl14 As JS_Label
    Friend WithEvents txtDevShipper As JS_TextBox
    Friend WithEvents LabelControl11 As JS_Label
    Friend WithEvents txtUMID3 As JS_TextBox
    Friend WithEvents JS_Label3 As JS_Label
    Friend WithEvents txtDevReceiver As JS_MemoText
    Friend WithEvents btnObjSign As JS_Button
    Friend WithEvents txtSNSigner As JS_TextBox
    Friend WithEvents JS_Label4 As JS_Label
    Friend WithEvents txtDevAddrID As JS_TextBox
    ''' <summary>
    ''' Each JS_Search is declared directly before a JS_GridView whose name ends in the same suffix,
    ''' StaffID here and ObjectID in the next pair.
    ''' </summary>
    Friend WithEvents slkStaffID As JS_Search
    Friend WithEvents dgvStaffID As JS_GridView
    Friend WithEvents slkObjectID As JS_Search
    Friend WithEvents dgvObjectID As JS_GridView
    Friend WithEvents txtMemo2 As JS_MemoText
    Friend WithEvents txtMemo1 As JS_MemoText

End Class
