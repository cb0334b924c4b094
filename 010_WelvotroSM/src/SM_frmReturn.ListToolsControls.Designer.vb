Imports Welvotro.AP
Imports Welvotro.Libs

Partial Class SM_frmReturn
    Inherits JS_Form

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As JS_GroupControl
    Friend WithEvents JS_FindBar1 As JS_FindBar
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As JS_GroupControl
    Friend WithEvents btnWO As JS_Button
    Friend WithEvents btnCom2 As JS_Button
    Friend WithEvents btnCom1 As JS_Button
    Friend WithEvents btnDis As JS_Button
    Friend WithEvents btnDebtBal As JS_Button
    Friend WithEvents btnPrice As JS_Button
    Friend WithEvents btnItemBal As JS_Button
    Friend WithEvents btnExcel As JS_Button
    Friend WithEvents grbInherits As JS_GroupControl
    Friend WithEvents txtSIID As JS_TextButton
    Friend WithEvents txtSOID As JS_TextButton
    Friend WithEvents txtIRID As JS_TextButton
    Friend WithEvents LabelControl44 As JS_Label
    Friend WithEvents btnIRID As JS_Button
    Friend WithEvents LabelControl43 As JS_Label
    Friend WithEvents btnSIID As JS_Button
    Friend WithEvents LabelControl23 As JS_Label
    Friend WithEvents btnSOID As JS_Button
    Friend WithEvents pageItem As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents flpBarcode As DevExpress.Utils.FlyoutPanel
    Friend WithEvents BarScan1 As AP_ucBarcode
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl45 As JS_Label
    Friend WithEvents cmbiData As JS_Combo
    Friend WithEvents txtiDataName As JS_TextBox
    Friend WithEvents lbliData As JS_Label
    Friend WithEvents chkiHadSV As JS_CheckBox
    Friend WithEvents chkIsNoneVat As JS_CheckBox
    Friend WithEvents LabelControl40 As JS_Label
    Friend WithEvents LabelControl39 As JS_Label
    Friend WithEvents LabelControl38 As JS_Label
    Friend WithEvents cmbVatAcctID As JS_Combo
    Friend WithEvents LabelControl37 As JS_Label
    Friend WithEvents cmbDebtAcctID As JS_Combo
    Friend WithEvents LabelControl36 As JS_Label
    Friend WithEvents cldDebtDate As JS_DateEdit
End Class
