<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmMaster
    Inherits Libs.JS_Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents cldMasterDate As Libs.JS_DateEdit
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
    Friend WithEvents txtMasterID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageR As Libs.JS_XtraTabPage
    Friend WithEvents dgcItemR As Libs.JS_GridControl
    Friend WithEvents dgvItemR As Libs.JS_GridView
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnItemBal As Libs.JS_Button
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents grbBarcode As Libs.JS_GroupControl
    Friend WithEvents nudiSource As Libs.JS_CalcEdit
    Friend WithEvents txtSOID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents btnSOID As Libs.JS_Button
    Friend WithEvents pageP As Libs.JS_XtraTabPage
    Friend WithEvents pagePO As Libs.JS_XtraTabPage
    Friend WithEvents pageMO As Libs.JS_XtraTabPage
    Friend WithEvents pageOO As Libs.JS_XtraTabPage
    Friend WithEvents dgcItemP As Libs.JS_GridControl
    Friend WithEvents dgvItemP As Libs.JS_GridView
    Friend WithEvents dgcItemPO As Libs.JS_GridControl
    Friend WithEvents dgvItemPO As Libs.JS_GridView
    Friend WithEvents prgProcPer As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents dgcItemMO As Libs.JS_GridControl
    Friend WithEvents dgvItemMO As Libs.JS_GridView
    Friend WithEvents dgcItemOO As Libs.JS_GridControl
    Friend WithEvents dgvItemOO As Libs.JS_GridView
    Friend WithEvents SplitContainerControl2 As Libs.JS_SplitContainerControl
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents btnDel As Libs.JS_Button
    Friend WithEvents btnEdit As Libs.JS_Button
    Friend WithEvents btnAdd As Libs.JS_Button
    Friend WithEvents nudiTree As Libs.JS_CalcEdit
    Friend WithEvents txtCRowID As Libs.JS_TextBox
    Friend WithEvents txtPRowID As Libs.JS_TextBox
    Friend WithEvents nudiLocked As Libs.JS_CalcEdit
    Friend WithEvents btnSche As Libs.JS_Button
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtSMID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnSMID As Libs.JS_Button
    Friend WithEvents pageGantt As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcTree As Libs.JS_GridControl
    Friend WithEvents dgvTree As Libs.JS_GridView

    Private Property ucGantt As New MM_ucMasterGantt
    Private Property List As New MM_clsMaster

    Private Property CalcR As New AP.AP_QtyCalc
    Private Property iColor As New AP.AP_iColor
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP.AP_EntryBar
End Class
