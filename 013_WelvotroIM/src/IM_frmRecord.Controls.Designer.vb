Imports Welvotro.Libs

Partial Class IM_frmRecord
    Inherits JS_Form

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnCalc1 As Libs.JS_Button
    Friend WithEvents btnBal As Libs.JS_Button
    Friend WithEvents btnMulti As Libs.JS_Button
    Friend WithEvents btnItemBal As Libs.JS_Button
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgvItem As Libs.JS_GridView
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents btnCalc2 As Libs.JS_Button
    Friend WithEvents nudFactor1 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtUMID3 As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtUMID2 As Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Libs.JS_Label
    Friend WithEvents txtUMID1 As Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Libs.JS_Label
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Libs.JS_Label
    Friend WithEvents flpBarcode As DevExpress.Utils.FlyoutPanel
    Friend WithEvents BarScan1 As AP.AP_ucBarcode
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents cmbStoreID As Libs.JS_Combo
    Friend WithEvents btnAutoID As Libs.JS_Button
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents cldDocumentDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents txtiClosedName As Libs.JS_TextBox
    Friend WithEvents cmbiData As Libs.JS_Combo
    Friend WithEvents cmbiClosed As Libs.JS_Combo
    Friend WithEvents txtiDataName As Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbiApp As Libs.JS_Combo
    Friend WithEvents lbliData As Libs.JS_Label
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
End Class
