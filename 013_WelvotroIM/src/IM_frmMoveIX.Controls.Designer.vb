Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraCharts

Partial Class IM_frmMoveIX
Inherits JS_Form

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As JS_GroupControl
    Friend WithEvents JS_FindBar1 As JS_FindBar
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As JS_GridControl
    Friend WithEvents dgvList As JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As JS_GridControl
    Friend WithEvents dgvItem As JS_GridView
    Friend WithEvents JS_PanelControl1 As JS_PanelControl
    Friend WithEvents btnCalc As JS_Button
    Friend WithEvents nudFactor1 As JS_CalcEdit
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents txtUMID3 As JS_TextBox
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents txtUMID2 As JS_TextBox
    Friend WithEvents LabelControl48 As JS_Label
    Friend WithEvents txtUMID1 As JS_TextBox
    Friend WithEvents LabelControl47 As JS_Label
    Friend WithEvents txtItemID As JS_TextBox
    Friend WithEvents LabelControl45 As JS_Label
    Friend WithEvents flpBarcode As DevExpress.Utils.FlyoutPanel
    Friend WithEvents BarScan1 As AP.AP_ucBarcode
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl3 As JS_Label
    Friend WithEvents LabelControl5 As JS_Label
    Friend WithEvents txtSysID As JS_TextBox
    Friend WithEvents btnAutoID As JS_Button
    Friend WithEvents txtMRowID As JS_TextBox
    Friend WithEvents cldDocumentDate As JS_DateEdit
    Friend WithEvents LabelControl9 As JS_Label
    Friend WithEvents txtiClosedName As JS_TextBox
    Friend WithEvents cmbiData As JS_Combo
    Friend WithEvents cmbiClosed As JS_Combo
    Friend WithEvents txtiDataName As JS_TextBox
    Friend WithEvents LabelControl8 As JS_Label
    Friend WithEvents LabelControl7 As JS_Label
    Friend WithEvents cmbiApp As JS_Combo
    Friend WithEvents lbliData As JS_Label
    Friend WithEvents cmbBranchID As JS_Combo
    Friend WithEvents LabelControl4 As JS_Label
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents txtDocumentID As JS_TextBox
    Friend WithEvents lbProjectID As JS_Label
End Class
