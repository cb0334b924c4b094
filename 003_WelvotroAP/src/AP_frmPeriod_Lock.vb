' Lets the user choose a from/to period range for a module and saves it as a lock through a stored
' procedure. On load both period combos are filled from the same period list, then preset from the
' branch setup pair that belongs to iModule. On Shown the first combo may be repositioned from
' PeriodID. A save runs BefSave, then Data_Save, then records the start period and sets
' DialogResult to OK. Option Compare Text makes the period-code string comparison in BefSave
' case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL

Public Class AP_frmPeriod_Lock
    Public Property iModule As Byte = 1
    ''' <summary>
    ''' Read from JS_Common.JS_PeriodID when the form is created; an empty value makes Me_Shown
    ''' leave the combo alone.
    ''' </summary>
    Public Property PeriodID As String = JS_Common.JS_PeriodID

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call Combo()
        Call Data_Load()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If PeriodID.Equals("") Then Exit Sub
        cmbPeriodID1.Text = PeriodID
        ' Selects the item one position after the one matching PeriodID.
        cmbPeriodID1.ItemIndex += 1
    End Sub

    Private Sub Combo()
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID1
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID2
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
    End Sub

    Private Function BefSave() As Boolean
        BefSave = False
        JS_Common.JS_ErrorPro.Clear()

        If _
        JS_Funs.JS_ErrorValidate(cmbPeriodID1, "") Or _
        JS_Funs.JS_ErrorValidate(cmbPeriodID2, "") _
        Then : GoTo Finish
        End If

        ' Order is judged by position in the combo lists, not by the text; both lists load with
        ' the same settings.
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID1, "Từ kỳ <= Đến kỳ")
            JS_Common.JS_ErrorPro.SetError(cmbPeriodID2, "Từ kỳ <= Đến kỳ")
            GoTo Finish
        End If

        If iModule = 1 Then
            ' Text comparison of period codes, checked only for module 1.
            If cmbPeriodID1.Text < AP_Shared.SetupAD.PeriodID0 Then
                JS_Common.JS_ErrorPro.SetError(cmbPeriodID1, "Từ kỳ >= Kỳ số dư: " & AP_Shared.SetupAD.PeriodID0)
                GoTo Finish
            End If
        End If

        BefSave = True
Finish:
        ' A single alert covers every failed check; the field-level messages are already set.
        If Not BefSave Then Func.AP_ShowAlertPanel("ErrorSave")
    End Function

    Private Sub Data_Load()
        With AP_Shared.SetupAD
            .BranchID = JS_Common.JS_BranchID
            .Data_Get()
        End With

        ' Any iModule other than 2 or 3, including the default 1, uses PeriodID1 and PeriodID2.
        Select Case iModule
            Case 2
                cmbPeriodID1.Text = AP_Shared.SetupAD.PeriodID3
                cmbPeriodID2.Text = AP_Shared.SetupAD.PeriodID4
            Case 3
                cmbPeriodID1.Text = AP_Shared.SetupAD.PeriodID5
                cmbPeriodID2.Text = AP_Shared.SetupAD.PeriodID6
            Case Else
                cmbPeriodID1.Text = AP_Shared.SetupAD.PeriodID1
                cmbPeriodID2.Text = AP_Shared.SetupAD.PeriodID2
        End Select

    End Sub

    Function Data_Save() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spSetup_Lock"
            .SqlParaClear()
            .SqlParaAdd("@iModule", iModule)
            .SqlParaAdd("@PeriodID1", cmbPeriodID1.Text)
            .SqlParaAdd("@PeriodID2", cmbPeriodID2.Text)
            Return .ExecNonTrans()
        End With
    End Function

    Private Sub ClickSave(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefSave() Then Exit Sub
        If Not Data_Save() Then Exit Sub
        ' Updated only after the save succeeds, so the caller reads the locked start period.
        PeriodID = cmbPeriodID1.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
