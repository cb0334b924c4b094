<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MM_frmRequire
    Inherits Welvotro.Libs.JS_Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As Libs.JS_XtraTabPage
    Friend WithEvents SplitContainerControl1 As Libs.JS_SplitContainerControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents pageDoc As Libs.JS_XtraTabPage
    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As Libs.JS_XtraTabPage
    Friend WithEvents btnAutoID As Libs.JS_Button
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents cldRequireDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents txtiClosedName As Libs.JS_TextBox
    Friend WithEvents txtiAppName As Libs.JS_TextBox
    Friend WithEvents cmbiClosed As Libs.JS_Combo
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbiApp As Libs.JS_Combo
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents txtMemo1 As Libs.JS_TextBox
    Friend WithEvents txtMemo2 As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtRequireID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDetail As Libs.JS_XtraTabPage
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgvItem As Libs.JS_GridView
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents pageDev As Libs.JS_XtraTabPage
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents txtDevShipper As Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Libs.JS_Label
    Friend WithEvents txtDevDriver As Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Libs.JS_Label
    Friend WithEvents txtDevReceiver As Libs.JS_TextBox
    Friend WithEvents LabelControl15 As Libs.JS_Label
    Friend WithEvents txtDevMobile As Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Libs.JS_Label
    Friend WithEvents txtDevTel As Libs.JS_TextBox
    Friend WithEvents LabelControl16 As Libs.JS_Label
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnItemBal As Libs.JS_Button
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents cmbObjectID As Libs.JS_Combo
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents txtDevAddr As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents grbBarcode As Libs.JS_GroupControl
    Friend WithEvents LabelControl23 As Libs.JS_Label
    Friend WithEvents btnMPID As Libs.JS_Button
    Friend WithEvents nudiSource As Libs.JS_CalcEdit
    Friend WithEvents txtMPID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cmbStageID As Libs.JS_Combo
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents chkIsWrap As Libs.JS_CheckBox
    Friend WithEvents prgProcPer As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents btnSumF As Libs.JS_Button
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents nudFactor1 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtUMID2 As Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Libs.JS_Label
    Friend WithEvents txtUMID1 As Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Libs.JS_Label
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Libs.JS_Label
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents btnSO As Libs.JS_Button
End Class
