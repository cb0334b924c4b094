<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HT_frmShiftList
    Inherits Welvotro.Libs.JS_Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grb As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudiSalary2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiOT As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudiRelax As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudCheckOut2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudCheckIn2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudPIT4 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPIT3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPIT2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPIT1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudiShift As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents nudCheckOut1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents nudCheckIn1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents tmTime4 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents tmTime3 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents tmTime2 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents tmTime1 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudShiftHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiSalary1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudFactor4 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFactor3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFactor2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtShiftName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtShiftID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkIsBonus As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsDayAvg As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsDayOff As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsDayInsur As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsDayStd As Welvotro.Libs.JS_CheckBox
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents txtSymbol As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiSalary3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtShiftName2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsBsc As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudShiftWork As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudONhour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents tmONTime2 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents tmONTime1 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents JS_Label10 As Welvotro.Libs.JS_Label
    Friend WithEvents btnON As Welvotro.Libs.JS_Button
End Class
