Imports Welvotro.Libs
Partial Class SM_frmQuote
    Inherits JS_Form

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As JS_GroupControl
    Friend WithEvents JS_FindBar1 As JS_FindBar
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As JS_GroupControl
    Friend WithEvents btnCom2 As JS_Button
    Friend WithEvents btnCom1 As JS_Button
    Friend WithEvents btnDis As JS_Button
    Friend WithEvents btnMulti As JS_Button
    Friend WithEvents btnDebtBal As JS_Button
    Friend WithEvents btnPrice As JS_Button
    Friend WithEvents btnItemBal As JS_Button
    Friend WithEvents btnExcel As JS_Button
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As JS_GridControl
    Friend WithEvents dgbItem As JS_GridBand
    Friend WithEvents JS_PanelControl1 As JS_PanelControl
    Friend WithEvents nudFactor As JS_CalcEdit
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents btnCalc As JS_Button
    Friend WithEvents nudFactor1 As JS_CalcEdit
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents txtUMID2 As JS_TextBox
    Friend WithEvents LabelControl48 As JS_Label
    Friend WithEvents txtUMID1 As JS_TextBox
    Friend WithEvents LabelControl47 As JS_Label
    Friend WithEvents txtUMID As JS_TextBox
    Friend WithEvents LabelControl46 As JS_Label
    Friend WithEvents txtItemID As JS_TextBox
    Friend WithEvents LabelControl45 As JS_Label
    Friend WithEvents dgcList As JS_GridControl
    Friend WithEvents dgvList As JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageOther As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcOther As JS_GridControl
    Friend WithEvents dgbOther As JS_GridBand
    Friend WithEvents pageCom As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcCom As JS_GridControl
    Friend WithEvents dgvCom As JS_GridView
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
End Class
