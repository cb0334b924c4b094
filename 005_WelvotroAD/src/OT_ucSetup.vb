' Edits a settings record held in SetupMZ through the controls of this panel. On load, the two
' combo boxes are filled with their item lists before the stored values are copied into the
' controls. Saving copies the controls back into SetupMZ, persists it with DataSave and reloads
' the controls on success.
Imports Welvotro.AP
Public Class OT_ucSetup

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Nothing is loaded while the control is hosted in a designer or the shared design-mode
        ' flag is set.
        If Me.DesignMode Then
            Exit Sub
        End If

        If Libs.JS_Common.JS_DesignMode = True Then
            Exit Sub
        End If

        Combo()
        MZ_Load()

    End Sub

    Public Sub OT_Load()
        MZ_Load()
    End Sub

    Public Function OT_Save() As Boolean
        'Save Detail
        nudiAllo1.Focus()

        If Not MZ_Save() Then Return False
        Return True

    End Function

    Private Sub Combo()

        Dim clUM As New CL.CL_cmbItemUM
        With clUM
            .Combo = cmbUMID
            ' A copy of the shared unit table is passed, so the combo's use of it leaves the
            ' original untouched.
            .DataSet(Libs.JS_Common.JS_dtUnit.Copy())
        End With

        Dim clMZ As New CL.AP_cmbSystemList
        With clMZ
            .Combo = cmbMethodFA
            .FilterID = "MethodFA"
            .DataLoad()
        End With

    End Sub

    Private Sub MZ_Load()

        SetupMZ.DataGet()

        chkIsBranch.Checked = SetupMZ.IsBranch
        nudiMethod.Value = SetupMZ.iMethod
        nudiAllo1.Value = SetupMZ.iAllo1
        nudiAllo2.Value = SetupMZ.iAllo2
        nudiAllo7.Value = SetupMZ.iAllo7
        nudiTime.Value = SetupMZ.iTime

        chkIsJob.Checked = SetupMZ.IsJob
        cmbUMID.Text = SetupMZ.UMID

        cmbMethodFA.Text = SetupMZ.MethodFA
        nudiMaxDepFA.Value = SetupMZ.iMaxDepFA

    End Sub

    Private Function MZ_Save() As Boolean

        SetupMZ.IsBranch = chkIsBranch.Checked
        SetupMZ.iMethod = nudiMethod.Value
        SetupMZ.iAllo1 = nudiAllo1.Value
        SetupMZ.iAllo2 = nudiAllo2.Value
        SetupMZ.iAllo7 = nudiAllo7.Value
        SetupMZ.iTime = nudiTime.Value

        SetupMZ.IsJob = chkIsJob.Checked
        SetupMZ.UMID = cmbUMID.Text

        SetupMZ.MethodFA = cmbMethodFA.Text
        SetupMZ.iMaxDepFA = nudiMaxDepFA.Value

        ' On failure the controls are not reloaded, so the user's unsaved edits stay on screen.
        If Not SetupMZ.DataSave() Then
            Return False
        End If

        ' Reloading makes the controls show the values as they were stored.
        Call MZ_Load()
        Return True

    End Function

End Class
