' Declares the controls held by the designer-generated half of a form derived from JS_Form. These
' include a flyout panel with a group of buttons, and a text-and-button pair for an ISID value. A
' tab control has a page for delivery fields: shipper, address, driver, receiver, phone, invoice
' series and number, and a truck search with a weight box and button. Outside that page sit search
' lookups paired with grid views, a branch combo, two memo boxes, an entry time editor and a
' progress bar.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.SS.SP_define
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IM_frmMoveIX
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets other code in the class attach handlers to these controls through
    ''' Handles clauses, and lets the rest of the assembly reach them directly. Renaming or retyping
    ''' a field here breaks every Handles clause and reference that uses the old name or type.
    ''' </summary>
    Friend WithEvents txtiAppName As Welvotro.Libs.JS_TextBox
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Welvotro.Libs.JS_GroupControl
    Friend WithEvents btnGet As Welvotro.Libs.JS_Button
    Friend WithEvents btnMulti As Welvotro.Libs.JS_Button
    Friend WithEvents btnItemBal As Welvotro.Libs.JS_Button
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents grbBarcode As Welvotro.Libs.JS_GroupControl
    Friend WithEvents LabelControl18 As Welvotro.Libs.JS_Label
    Friend WithEvents txtISID As Welvotro.Libs.JS_TextButton
    Friend WithEvents btnISID As Welvotro.Libs.JS_Button
    ''' <summary>
    ''' The page and group controls declared after this field are only the containers the designer
    ''' places the delivery fields into; their nesting is set when the controls are built, not by
    ''' these declarations.
    ''' </summary>
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_GroupControl2 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents btnInv As Welvotro.Libs.JS_Button
    Friend WithEvents txtInvNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl19 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvSeri As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl20 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevTel As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl16 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevReceiver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl15 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevDriver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevAddr As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevShipper As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID2 As Welvotro.Libs.JS_Combo
    Friend WithEvents slkIEmodeID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvIEmodeID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkObjectID2 As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView1 As Welvotro.Libs.JS_GridView
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents cldEntryTime As Welvotro.Libs.JS_TimeEdit
    Friend WithEvents prgIX As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents slkDevTruckID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Welvotro.Libs.JS_GridView
    Friend WithEvents btnWeigh As Welvotro.Libs.JS_Button
    Friend WithEvents txtDevWeigh As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label

End Class
