''' <summary>
''' Runs a calculation stored procedure for a chosen period. On load, the branch picker is set up
''' with the form's SessionID and MenuID, the period picker is set up with both dates disabled, and
''' the run button is enabled only when the menu allows adding. Clicking the button saves the branch
''' selection, shows a wait form, copies the period into ParaFR, clears BranchID, and runs
''' HI_spInsurCalc_Calc through ExecNonTrans. The print bar message then reports whether the run
''' failed or finished. The branch picker and the procedure share ParaFR.SessionID.
''' </summary>
Public Class HI_frmInsurCalc_Calc
    Private Property ParaFR As New Libs.JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = True
            .IsBranchEnable = False
        End With

        With AP_PeriodDate1
            .iRange = 2
            .Date1Enable = False
            .Date2Enable = False
            .DataLoad()
        End With

        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
    End Sub

    Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalc_Calc"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", ParaFR.BranchID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            Return .ExecNonTrans
        End With
    End Function

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        AP_Branch1.DataSave()
        JS_PrintBar1.Msg = "Đang thực hiện..."
        Libs.JS_Funs.JS_WaitFormShow()
        With ParaFR
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = ""
        End With
        If Not RunSP() Then
            JS_PrintBar1.Msg = "Tính Bảo hiểm - KPCĐ gặp lỗi."
        Else
            JS_PrintBar1.Msg = "Tính Bảo hiểm - KPCĐ hoàn thành."
        End If
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

End Class
