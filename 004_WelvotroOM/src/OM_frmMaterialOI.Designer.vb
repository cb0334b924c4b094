Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class OM_frmMaterialOI
    Inherits JS_Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents flpTools As FlyoutPanel
    Friend WithEvents grbTool As JS_GroupControl
    Friend WithEvents btnSumM As JS_Button
    Friend WithEvents btnItemBal As JS_Button
    Friend WithEvents grbBarcode As JS_GroupControl
    Friend WithEvents LabelControl5 As JS_Label
    Friend WithEvents txtMOID As JS_TextButton
    Friend WithEvents btnMOID As JS_Button
    Friend WithEvents LabelControl18 As JS_Label
    Friend WithEvents txtIRID As JS_TextButton
    Friend WithEvents btnIRID As JS_Button
    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmbStageID As JS_Combo
    Friend WithEvents LabelControl3 As JS_Label
    Friend WithEvents cmbIEModeID As JS_Combo
    Friend WithEvents LabelControl10 As JS_Label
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
    Friend WithEvents LabelControl6 As JS_Label
    Friend WithEvents cmbBranchID As JS_Combo
    Friend WithEvents LabelControl4 As JS_Label
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents txtDocumentID As JS_TextBox
    Friend WithEvents lbProjectID As JS_Label
    Friend WithEvents txtiAppName As JS_TextBox
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtDevTel As JS_TextBox
    Friend WithEvents LabelControl16 As JS_Label
    Friend WithEvents txtDevReceiver As JS_TextBox
    Friend WithEvents LabelControl15 As JS_Label
    Friend WithEvents txtDevDriver As JS_TextBox
    Friend WithEvents LabelControl14 As JS_Label
    Friend WithEvents txtDevAddr As JS_TextBox
    Friend WithEvents LabelControl13 As JS_Label
    Friend WithEvents LabelControl12 As JS_Label
    Friend WithEvents txtDevShipper As JS_TextBox
    Friend WithEvents LabelControl11 As JS_Label
    Friend WithEvents slkObjectID As JS_Search
    Friend WithEvents dgvObjectID As JS_GridView
    Friend WithEvents txtMemo2 As JS_MemoText
    Friend WithEvents txtMemo1 As JS_MemoText
    Friend WithEvents btnClean As JS_Button
    Friend WithEvents cldEntryTime As JS_TimeEdit
    Private Property List As MM.MM_clsMaterial = New MM.MM_clsMaterial
    Private Property Dev As AP.GA_clsEntryDev = New AP.GA_clsEntryDev
    Private Property IV As AP.IM_clsItemInstant = New AP.IM_clsItemInstant
    Private Property Frw As AP.AP_clsFramework = New AP.AP_clsFramework
    Private Property CalcIM As MM.IM_Calc = New MM.IM_Calc
    Friend WithEvents slkDevTruckID As JS_Search
    Friend WithEvents dgvDevTruckID As JS_GridView
    Friend WithEvents btnWeigh As JS_Button
    Friend WithEvents txtDevWeigh As JS_TextBox
    Friend WithEvents LabelControl17 As JS_Label
End Class
