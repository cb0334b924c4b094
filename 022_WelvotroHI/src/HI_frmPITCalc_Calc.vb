' Runs the stored procedure HI_spPITCalc_Calc for the chosen period. Clicking print copies the
' period into ParaFR, calls RunSP, and shows a progress, failure or completion message in the
' print bar, with a wait form open while it runs.
Imports Welvotro.Libs

Public Class HI_frmPITCalc_Calc
    Inherits JS_Form
    Private Property ParaFR As New JS_ParaFR()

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

        ' The run button works only when the menu permission allows adding.
        JS_PrintBar1.PrintEnable = MenuAllow.IsAdd
    End Sub

    ''' <summary>
    ''' Sends BranchID and PeriodID from ParaFR, so callers must fill ParaFR first, as ClickRun
    ''' does, and returns the result of ExecNonTrans.
    ''' </summary>
    Public Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalc_Calc"

            .SqlParaClear()
            .SqlParaAdd("@BranchID", ParaFR.BranchID)
            .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@SessionID", ParaFR.SessionID)

            Return .ExecNonTrans()
        End With
    End Function

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        AP_Branch1.DataSave()
        JS_PrintBar1.Msg = "Đang thực hiện..."

        JS_WaitFormShow()
        With ParaFR
            ' This must come before RunSP, which sends these ParaFR values as parameters.
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = ""
        End With

        ' A False result shows the failure message and any other result shows the completion
        ' message. The wait form closes in both cases.
        If RunSP() = False Then
            JS_PrintBar1.Msg = "Tính thuế TNCN gặp lỗi."
        Else
            JS_PrintBar1.Msg = "Tính thuế TNCN hoàn thành."
        End If

        JS_WaitFormClose()
    End Sub

End Class
