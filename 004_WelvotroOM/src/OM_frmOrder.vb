' Declares, as designer-generated fields of an order form derived from JS_Form, a set of labels,
' calculation editors and text boxes numbered 3, a search box, a grid view, two memo fields, a
' check box, buttons, a progress bar and a combo box.
Imports Welvotro.Libs.JS_Base
Imports Welvotro.Libs.JS_Funcs
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Control
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The F, S and M groups below repeat one shape, each a JS_CalcEdit and a JS_TextBox with a
    ''' label beside each. WithEvents lets handlers bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents nudFFactor3 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label12 As Libs.JS_Label
    Friend WithEvents txtFUMID3 As Libs.JS_TextBox
    Friend WithEvents JS_Label11 As Libs.JS_Label
    Friend WithEvents nudSFactor3 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label14 As Libs.JS_Label
    Friend WithEvents txtSUMID3 As Libs.JS_TextBox
    Friend WithEvents JS_Label13 As Libs.JS_Label
    Friend WithEvents nudMFactor3 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label16 As Libs.JS_Label
    Friend WithEvents txtMUMID3 As Libs.JS_TextBox
    Friend WithEvents JS_Label15 As Libs.JS_Label
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
    Friend WithEvents btnDefault As Libs.JS_Button
    Friend WithEvents txtMemo2 As Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Libs.JS_MemoText
    Friend WithEvents chkIsDebtM As Libs.JS_CheckBox
    ''' <summary>
    ''' prgMF is the only control here typed straight from DevExpress rather than from the Libs
    ''' wrappers.
    ''' </summary>
    Friend WithEvents prgMF As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents btnReCalcM As Libs.JS_Button
    Friend WithEvents cmbStoreID As Libs.JS_Combo
    Friend WithEvents JS_Label17 As Libs.JS_Label
End Class
