' Holds the control fields for a request form built on JS_Form, as one part of a
' designer-generated partial class. The Imports lets most fields name the JS_ control types
' without a prefix. Each field is declared Friend WithEvents, so any handler in the class can bind
' to it with a Handles clause.
Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PM_frmRequest
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new instance to one of these fields moves its Handles-clause
    ''' handlers from the old control to the new one. Friend scope lets any code in the same
    ''' assembly reach the controls.
    ''' </summary>
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents txtCreatorID As Libs.JS_TextBox
    Friend WithEvents txtStaffName As JS_TextBox
    Friend WithEvents LabelControl5 As JS_Label
    Friend WithEvents txtiAppName As JS_TextBox
    Friend WithEvents LabelControl3 As JS_Label
    Friend WithEvents btnAutoID As JS_Button
    Friend WithEvents txtMRowID As JS_TextBox
    Friend WithEvents cldRequestDate As JS_DateEdit
    Friend WithEvents LabelControl9 As JS_Label
    Friend WithEvents txtiClosedName As JS_TextBox
    Friend WithEvents cmbiClosed As JS_Combo
    Friend WithEvents LabelControl8 As JS_Label
    Friend WithEvents LabelControl7 As JS_Label
    Friend WithEvents cmbiApp As JS_Combo
    Friend WithEvents cmbBranchID As JS_Combo
    Friend WithEvents LabelControl4 As JS_Label
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents txtRequestID As JS_TextBox
    Friend WithEvents lbProjectID As JS_Label
    ''' <summary>
    ''' pageDev is a DevExpress XtraTabPage rather than a JS_ type, so it comes from that library
    ''' directly and not through the imported namespace.
    ''' </summary>
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtDevAddr As JS_MemoText
    Friend WithEvents txtDevMobile As JS_TextBox
    Friend WithEvents LabelControl17 As JS_Label
    Friend WithEvents txtDevTel As JS_TextBox
    Friend WithEvents LabelControl16 As JS_Label
    Friend WithEvents txtDevReceiver As JS_TextBox
    Friend WithEvents LabelControl15 As JS_Label
    Friend WithEvents txtDevDriver As JS_TextBox
    Friend WithEvents LabelControl14 As JS_Label
    Friend WithEvents txtDevShipper As Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Libs.JS_Label
    Friend WithEvents btnSum As Libs.JS_Button
    Friend WithEvents btnCSO As Libs.JS_Button
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents JS_Label3 As JS_Label
    Friend WithEvents nudFactor3 As JS_CalcEdit
    Friend WithEvents JS_Label4 As JS_Label
    Friend WithEvents txtUMID3 As JS_TextBox
    Friend WithEvents JS_Label5 As JS_Label
    Friend WithEvents btnAddr As Libs.JS_Button
    ''' <summary>
    ''' Each JS_Search field from here on is declared just before a JS_GridView field that shares
    ''' its name suffix, such as slkStaffID and dgvStaffID.
    ''' </summary>
    Friend WithEvents slkStaffID As Libs.JS_Search
    Friend WithEvents dgvStaffID As Libs.JS_GridView
    Friend WithEvents slkDepartID As Libs.JS_Search
    Friend WithEvents dgvDepartID As Libs.JS_GridView
    Friend WithEvents JS_Label6 As JS_Label
    Friend WithEvents chkIsOSS As Libs.JS_CheckBox
    Friend WithEvents btnTool As Libs.JS_Button
    Friend WithEvents slkDevRequirer As Libs.JS_Search
    Friend WithEvents dgvDevRequirer As Libs.JS_GridView
    Friend WithEvents btnDefault As Libs.JS_Button
    Friend WithEvents txtMemo2 As Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Libs.JS_MemoText
    Friend WithEvents slkProjID As Libs.JS_Search
    Friend WithEvents dgvProjID As Libs.JS_GridView
    ''' <summary>
    ''' prgPR is a DevExpress ProgressBarControl, the only progress bar among these fields.
    ''' </summary>
    Friend WithEvents prgPR As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents btnGet As Libs.JS_Button
End Class
