' Lets the user pick a period, a non-parent account whose ID starts with 622, and a cost centre,
' then runs the MM_spNormJ_HRM stored procedure for them and reports how many minutes it took.
' Load fills the pickers. The print click validates both combos, builds a JS_ParaFR, calls RunHRM,
' and shows the message before closing the wait form.
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class MM_frmNormHRM
    Private Property Time1 As Date

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' IIf returns Object, so CByte converts the 0 or 1.
        AP_PeriodDate1.iRange = CByte(IIf(JS_Common.JS_IsWelvotro, 0, 1))
        AP_PeriodDate1.DataLoad()
        With New CL_cmbAccountList
            .Combo = cmbAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '622%'))"
            .DataLoad()
        End With
        With New CL_cmbCostList
            .Combo = cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefRun() Then Return
        JS_Funs.JS_WaitFormShow()
        Time1 = Now
        Dim _Para As New JS_ParaFR With {
            .Date1 = AP_PeriodDate1.Date1,
            .Date2 = AP_PeriodDate1.Date2,
            .BranchID = JS_Common.JS_BranchID,
            .AccountID = cmbAcctID.Text,
            .CostID = cmbCostID.Text
        }

        ' With empty account text, the procedure is skipped and the success message still appears.
        If Not _Para.AccountID.Equals("") Then
            If Not RunHRM(_Para) Then
                JS_PrintBar1.Msg = "Thực hiện gặp lỗi."
                ' Skips the success text so the error message stays in Msg, while the alert and
                ' wait-form close still run.
                GoTo Exit1
            End If
        End If

        Dim Minute1 As Integer
        Minute1 = DateDiff(DateInterval.Minute, Time1, Now)
        JS_PrintBar1.Msg = "Thực hiện thành công (" & Minute1.ToString & " phút)."
Exit1:
        JS_Funs.JS_ShowAlert(Me, JS_PrintBar1.Msg, "Thông báo . . .")
        JS_Funs.JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Or (not OrElse) evaluates both calls, so both combos get validated.
    ''' </summary>
    Private Function BefRun()
        Dim Err1 As Boolean = JS_Funs.JS_ErrorValidate(cmbAcctID, "")

        Err1 = Err1 Or JS_Funs.JS_ErrorValidate(cmbCostID, "")
        If Err1 Then Return False
        Return True
    End Function

    Private Function RunHRM(_Para As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormJ_HRM"
            .SqlParaClear()
            .SqlParaAdd("@Date1", _Para.Date1)
            .SqlParaAdd("@Date2", _Para.Date2)
            .SqlParaAdd("@AcctID", _Para.AccountID)
            .SqlParaAdd("@CostID", _Para.CostID)
            ' The result of ExecNonTrans becomes RunHRM's success flag.
            Return .ExecNonTrans
        End With
    End Function

End Class
