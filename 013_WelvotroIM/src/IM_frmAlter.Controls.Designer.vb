Partial Class IM_frmAlter
    Inherits Welvotro.Libs.JS_Form

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Welvotro.Libs.JS_GroupControl
    Friend WithEvents btnUp As Welvotro.Libs.JS_Button
    Friend WithEvents btnGet As Welvotro.Libs.JS_Button
    Friend WithEvents btnDown As Welvotro.Libs.JS_Button
    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents btnItemBal As Welvotro.Libs.JS_Button
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents grbBarcode As Welvotro.Libs.JS_GroupControl
    Friend WithEvents txtIRID As Welvotro.Libs.JS_TextButton
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents btnIRID As Welvotro.Libs.JS_Button
    Friend WithEvents txtISID As Welvotro.Libs.JS_TextButton
    Friend WithEvents LabelControl18 As Welvotro.Libs.JS_Label
    Friend WithEvents btnISID As Welvotro.Libs.JS_Button
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents flpBarcode As DevExpress.Utils.FlyoutPanel
    Friend WithEvents BarScan1 As Welvotro.AP.AP_ucBarcode
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage

    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl19 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiOffset As Welvotro.Libs.JS_Combo
    Friend WithEvents txtiOffsetText As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSysID As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnAutoID As Welvotro.Libs.JS_Button
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiClosedName As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbiData As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbiClosed As Welvotro.Libs.JS_Combo
    Friend WithEvents txtiDataName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiApp As Welvotro.Libs.JS_Combo
    Friend WithEvents lbliData As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
End Class
