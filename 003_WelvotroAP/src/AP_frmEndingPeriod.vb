' Collects a branch, period, date range and data option in a dialog, then hands them back to the
' caller through public properties. On load it fills the branch combo with unlocked branches, sets
' up the period picker, and restores the caller's earlier choices. On print it validates, copies
' the choices into the properties and closes with OK.
Imports Welvotro.Libs

Public Class AP_frmEndingPeriod
    Public Property BranchID As String
    Public Property PeriodID As String
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property iData As Byte
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim BranchList As New CL.AD_cmbBranchList
        With BranchList
            .MenuID = "GCE"
            .Combo = cmbBranchID
            .IsAllow = False
            .iMRP = 0
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Keeps the Equals call below from failing when the caller never set a period.
        If PeriodID Is Nothing Then PeriodID = ""
        With AP_PeriodDate1
            .Date1Enable = JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            .Date2Enable = JS_IsWelvotro OrElse MenuAllow.iSPC = 10
            ' Range mode is 0 when the end date can be edited, otherwise 1.
            .iRange = CByte(IIf(.Date2Enable, 0, 1))
            .iPeriodic = 1
            .DataLoad()
        End With
        ' Shrinks the form by the hidden control's height so no blank gap is left.
        If AP_iData1.Visible = False Then Me.Height = Me.Height - AP_iData1.Height
        ' Caller values are restored only when their period differs from JS_PeriodID; otherwise
        ' only the branch is taken from JS_BranchID.
        If PeriodID.Equals(JS_PeriodID) = False Then
            With AP_PeriodDate1
                .PeriodID = Me.PeriodID
                .Date1 = Me.Date1
                .Date2 = Me.Date2
            End With
            cmbBranchID.Text = Me.BranchID
            AP_iData1.Value = Me.iData
        Else
            Me.BranchID = JS_BranchID
            cmbBranchID.Text = Me.BranchID
        End If
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Leaving early keeps DialogResult unset, so the dialog stays open for correction.
        If JS_ErrorValidate(cmbBranchID, "") Then Exit Sub
        If AP_PeriodDate1.IsErrorPeriod(0) Then Exit Sub
        Me.BranchID = cmbBranchID.Text
        Me.PeriodID = AP_PeriodDate1.PeriodID
        Me.Date1 = AP_PeriodDate1.Date1
        Me.Date2 = AP_PeriodDate1.Date2
        Me.iData = AP_iData1.Value
        ' Setting DialogResult closes the modal form.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
