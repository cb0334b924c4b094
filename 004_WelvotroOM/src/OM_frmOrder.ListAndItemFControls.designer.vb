Partial Class OM_frmOrder
    Inherits Libs.JS_Form

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnCalcM2 As Libs.JS_Button
    Friend WithEvents btnPrice As Libs.JS_Button
    Friend WithEvents btnSumM As Libs.JS_Button
    Friend WithEvents btnSumF As Libs.JS_Button
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents btnItemBal As Libs.JS_Button
    Friend WithEvents grbBarcode As Libs.JS_GroupControl
    Friend WithEvents btnCSO As Libs.JS_Button
    Friend WithEvents txtMRID As Libs.JS_TextButton
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents btnMRID As Libs.JS_Button
    Friend WithEvents txtMPID As Libs.JS_TextButton
    Friend WithEvents LabelControl23 As Libs.JS_Label
    Friend WithEvents btnMPID As Libs.JS_Button
    Friend WithEvents pageF As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItemF As Libs.JS_GridControl
    Friend WithEvents dgbItemF As Libs.JS_GridBand
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents nudFFactor As Libs.JS_CalcEdit
    Friend WithEvents JS_Label10 As Libs.JS_Label
    Friend WithEvents btnCalcF As Libs.JS_Button
    Friend WithEvents nudFFactor1 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtFUMID2 As Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Libs.JS_Label
    Friend WithEvents txtFUMID1 As Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Libs.JS_Label
    Friend WithEvents txtFItemID As Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Libs.JS_Label
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageS As DevExpress.XtraTab.XtraTabPage
End Class
