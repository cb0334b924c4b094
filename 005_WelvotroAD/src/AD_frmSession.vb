Option Compare Text
Imports Welvotro.Libs, Welvotro.CL

''' <summary>
''' Phiên làm việc: picks the branch, period and working date of the session (iRange goes to the
''' period list); OK writes them to JS_BranchID, JS_PeriodID and JS_CurrentDate.
''' </summary>
Public Class AD_frmSession
    Public Property iRange As Byte = 0

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With New AD_cmbBranchList
            .Combo = cmbBranchID
            .IsAllow = False
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = iRange
            .iPeriodic = 1
            .DataLoad()
        End With
        cmbBranchID.Text = JS_Common.JS_BranchID
        cmbPeriodID.Text = JS_Common.JS_PeriodID
        dteCurrentDate.DateTime = JS_Common.JS_CurrentDate
    End Sub

    Private Sub dteCurrentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles dteCurrentDate.DateTimeChanged
        ' The period follows the working date.
        cmbPeriodID.Text = JS_Funs.JS_GetPeriodID(dteCurrentDate.DateTime)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        JS_Common.JS_ErrorPro.Clear()
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Then Exit Sub
        JS_Common.JS_BranchID = cmbBranchID.Text
        JS_Common.JS_PeriodID = cmbPeriodID.Text
        JS_Common.JS_CurrentDate = dteCurrentDate.DateTime.Date
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
