Partial Class SM_frmOrder
    Inherits Welvotro.Libs.JS_Form

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Welvotro.Libs.JS_GroupControl
    Friend WithEvents btnGet As Welvotro.Libs.JS_Button
    Friend WithEvents btnCom2 As Welvotro.Libs.JS_Button
    Friend WithEvents btnCom1 As Welvotro.Libs.JS_Button
    Friend WithEvents btnWO As Welvotro.Libs.JS_Button
    Friend WithEvents btnDis As Welvotro.Libs.JS_Button
    Friend WithEvents btnMulti As Welvotro.Libs.JS_Button
    Friend WithEvents btnDebtBal As Welvotro.Libs.JS_Button
    Friend WithEvents btnPrice As Welvotro.Libs.JS_Button
    Friend WithEvents btnItemBal As Welvotro.Libs.JS_Button
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents grbBarcode As Welvotro.Libs.JS_GroupControl
    Friend WithEvents txtSQID As Welvotro.Libs.JS_TextButton
    Friend WithEvents txtSOID As Welvotro.Libs.JS_TextButton
    Friend WithEvents LabelControl23 As Welvotro.Libs.JS_Label
    Friend WithEvents btnSOID As Welvotro.Libs.JS_Button
    Friend WithEvents LabelControl22 As Welvotro.Libs.JS_Label
    Friend WithEvents btnSQID As Welvotro.Libs.JS_Button
    Friend WithEvents pageItem As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbItem As Welvotro.Libs.JS_GridBand
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageOther As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcOther As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbOther As Welvotro.Libs.JS_GridBand
    Friend WithEvents pageCom As DevExpress.XtraTab.XtraTabPage
End Class
