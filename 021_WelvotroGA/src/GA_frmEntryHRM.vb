' Collects a period and a set of payroll flags in a dialog. On print it validates the period,
' copies the combo text and checkbox states into the public properties, and closes with OK so the
' caller can read them.
Imports Welvotro.Libs
Imports Welvotro.AD

Public Class GA_frmEntryHRM

    Public Property PeriodID As String
    Public Property IsSalary As Boolean
    Public Property IsAllowance As Boolean
    Public Property IsKPI As Boolean
    Public Property IsInsurance As Boolean
    Public Property IsUnion As Boolean
    Public Property IsPIT As Boolean
    Public Property IsDel As Boolean


#Region "Event"
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Properties are assigned only after validation passes, so a failed check leaves their
        ' earlier values and the dialog stays open.
        If Not BefSave() Then Return
        PeriodID = cmbPeriodID.Text
        IsSalary = chkIsSalary.Checked
        IsAllowance = chkIsAllowance.Checked
        IsKPI = chkIsKPI.Checked
        IsInsurance = chkIsInsurance.Checked
        IsUnion = chkIsUnion.Checked
        IsPIT = chkIsPIT.Checked
        IsDel = chkIsDel.Checked
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With New CL.AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 1
            .iPeriodic = 1
            .DataLoad()

        End With
        ' Runs after DataLoad, so the combo's list is filled before the current period text is
        ' set.
        cmbPeriodID.Text = JS_PeriodID
    End Sub
#End Region

#Region "Function"
    Private Function BefSave() As Boolean
        ' A True result from JS_ErrorValidate marks the period combo as invalid and blocks
        ' printing.
        If JS_ErrorValidate(cmbPeriodID, "") Then Return False
        Return True
    End Function

#End Region



End Class
