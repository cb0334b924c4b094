' Declares part of the MM_frmOrder form, a JS_Form subclass: the editor, label, button, grid, tab
' page and panel controls it holds as fields. The class is Partial, so these declarations merge
' with the rest of MM_frmOrder at compile time. The Imports let the file use members of the listed
' SysTable modules and MM_ModuleBase without qualifying them. Every control field is Friend
' WithEvents, so handlers can bind to it with Handles clauses and stay attached when the field is
' given a new instance.
Imports Welvotro.AD.AD_Code.AD_SysTable
Imports Welvotro.AP.AP_Code.AP_SysTable
Imports Welvotro.FR.FR_Code.FR_SysTable
Imports Welvotro.HR.HR_Code.HR_SysTable
Imports Welvotro.SVR.SVR_Code.SVR_SysTable
Imports Welvotro.MM.MM_ModuleBase
Imports Welvotro.CL.CL_Code.CL_SysTable

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MM_frmOrder
    Inherits Libs.JS_Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtObjectName As Welvotro.Libs.JS_TextBox
    ''' <summary>
    ''' txtDevAddr is a DevExpress MemoEdit rather than a JS_TextBox, so it accepts multi-line text.
    ''' </summary>
    Friend WithEvents txtDevAddr As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents grbBarcode As Welvotro.Libs.JS_GroupControl
    Friend WithEvents LabelControl23 As Welvotro.Libs.JS_Label
    Friend WithEvents btnMPID As Welvotro.Libs.JS_Button
    Friend WithEvents nudiSource As Welvotro.Libs.JS_CalcEdit
    ''' <summary>
    ''' txtMPID and txtMRID are DevExpress ButtonEdit controls, whose built-in buttons raise
    ''' ButtonClick, and each has its own separate button as well: btnMPID and btnMRID.
    ''' </summary>
    Friend WithEvents txtMPID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cmbStageID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsWrap As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtMRID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents btnMRID As Welvotro.Libs.JS_Button
    ''' <summary>
    ''' Each grid pairs a JS_GridControl with the JS_GridView that displays its rows: dgcItemS with
    ''' dgvItemS, and dgcItemM with dgvItemM.
    ''' </summary>
    Friend WithEvents pageS As Welvotro.Libs.JS_XtraTabPage
    Friend WithEvents pageM As Welvotro.Libs.JS_XtraTabPage
    Friend WithEvents dgcItemS As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvItemS As Welvotro.Libs.JS_GridView
    Friend WithEvents dgcItemM As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvItemM As Welvotro.Libs.JS_GridView
    ''' <summary>
    ''' prgProcPer's position is an integer between its Minimum and Maximum, which default to 0 and
    ''' 100.
    ''' </summary>
    Friend WithEvents prgProcPer As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents chkIsDebtM As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnSumM As Welvotro.Libs.JS_Button
    Friend WithEvents btnSumF As Welvotro.Libs.JS_Button
    ''' <summary>
    ''' After each of JS_PanelControl1, 2 and 3 comes the same field set with an F, S or M prefix: a
    ''' factor CalcEdit, two unit text boxes and an item ID text box.
    ''' </summary>
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudFFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtFUMID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl48 As Welvotro.Libs.JS_Label
    Friend WithEvents txtFUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl47 As Welvotro.Libs.JS_Label
    Friend WithEvents txtFItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl45 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudSFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSUMID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_PanelControl3 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudMFactor1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMUMID2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    ''' <summary>
    ''' btnCalcF, btnCalcS and btnCalcM carry the F, S and M suffixes of those field sets, and
    ''' btnCalcM2 is a second M button.
    ''' </summary>
    Friend WithEvents btnCalcF As Welvotro.Libs.JS_Button
    Friend WithEvents btnCalcS As Welvotro.Libs.JS_Button
    Friend WithEvents btnCalcM As Welvotro.Libs.JS_Button
    Friend WithEvents btnCSO As Welvotro.Libs.JS_Button
    Friend WithEvents btnCalcM2 As Welvotro.Libs.JS_Button

    'Form全局变量，对应表的实体类
    '数量转换，起QtyCalc作用
    '颜色自动变色
    '面板
End Class
