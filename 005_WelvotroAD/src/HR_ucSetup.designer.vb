<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nudiSeniority2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiSeniority1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_GroupControl2 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudPercentSI2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPercentSI1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSalaryMaxSI As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudInsurBasic As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudInsurDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl6 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudPercentUF2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPercentUF1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label10 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSalaryMaxUF As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label11 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl5 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudPercentJL2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPercentJL1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSalaryMaxJL As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl4 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudPercentHI2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudPercentHI1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSalaryMaxHI As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl7 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudOverHourY As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label14 As Welvotro.Libs.JS_Label
    Friend WithEvents nudOverHourM As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label12 As Welvotro.Libs.JS_Label
    Friend WithEvents nudOverHourD As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label13 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcSetup As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvSetup As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_GroupControl8 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents chkIsAdj As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudiSplitOT As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label15 As Welvotro.Libs.JS_Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents nudOverHourW As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label16 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl3 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_Label21 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPITAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label20 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbUFAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label19 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbJLAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label18 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbHIAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label17 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbSIAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_GroupControl9 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudScoreStd As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label22 As Welvotro.Libs.JS_Label
    Friend WithEvents nudScoreType As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label23 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiItemWork As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label24 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiMethod As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label25 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl10 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudOldWoman As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label28 As Welvotro.Libs.JS_Label
    Friend WithEvents nudOldMan As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label29 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsCtrlOT As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsCtrlDup As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudiMultiScan As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label27 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsCtrlOD As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudMinMinuteT As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label26 As Welvotro.Libs.JS_Label

End Class
