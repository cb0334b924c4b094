Partial Class PM_frmRequest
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
    Friend WithEvents btnMulti As Welvotro.Libs.JS_Button
    Friend WithEvents btnItemBal As Welvotro.Libs.JS_Button
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents grbBarcode As Welvotro.Libs.JS_GroupControl
    Friend WithEvents txtIPID As Welvotro.Libs.JS_TextButton
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents btnIPID As Welvotro.Libs.JS_Button
    Friend WithEvents txtSOID As Welvotro.Libs.JS_TextButton
    Friend WithEvents txtMPID As Welvotro.Libs.JS_TextButton
    Friend WithEvents LabelControl23 As Welvotro.Libs.JS_Label
    Friend WithEvents btnMPID As Welvotro.Libs.JS_Button
    Friend WithEvents LabelControl22 As Welvotro.Libs.JS_Label
    Friend WithEvents btnSOID As Welvotro.Libs.JS_Button
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbItem As Welvotro.Libs.JS_GridBand
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents nudFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents prgPO As DevExpress.XtraEditors.ProgressBarControl
End Class
