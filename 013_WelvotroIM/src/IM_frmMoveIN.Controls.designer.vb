Partial Class IM_frmMoveIN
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
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage

    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbItem As Welvotro.Libs.JS_GridBand
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl

    Friend WithEvents btnCalc As Welvotro.Libs.JS_Button
    Friend WithEvents nudFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID3 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Welvotro.Libs.JS_Label
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Welvotro.Libs.JS_GroupControl
    Friend WithEvents btnItemBal As Welvotro.Libs.JS_Button
    Friend WithEvents grbBarcode As Welvotro.Libs.JS_GroupControl
    Friend WithEvents txtIXID As Welvotro.Libs.JS_TextButton
    Friend WithEvents LabelControl18 As Welvotro.Libs.JS_Label
    Friend WithEvents btnIXID As Welvotro.Libs.JS_Button

    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmbBranchID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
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
End Class
