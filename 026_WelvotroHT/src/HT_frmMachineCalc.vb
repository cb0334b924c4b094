' A form that collects a date range, branch, department and employee, then runs the
' HT_spMachineTime_Run stored procedure for them and reports the outcome and elapsed minutes on
' JS_PrintBar1. ClickRun validates the inputs, copies the chosen values into the shared ParaFR
' object and starts a background thread. That thread calls Exec, which hands the work back to the
' UI thread, where RunSP reads ParaFR. Time1 is reset before each run so that the reported minutes
' cover only that run.
Imports System.Threading
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.Utils

''' <summary>
''' ParaFR carries the session ID and the chosen filters from ClickRun to RunSP, and Time1 marks the
''' start of the current run.
''' </summary>
Public Class HT_frmMachineCalc
    Private Property ParaFR As JS_ParaFR
    Private Property Time1 As Date
    Private Property IsReturn As Boolean
    Public Sub New()
        ParaFR = New JS_ParaFR
        Time1 = Now
        IsReturn = True
        InitializeComponent()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_Depart.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADD"
            .FilterID = "ADD"
        End With

        With AP_EmpList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "HRE"
            .FilterID = "HRE"
            .Except = "(IsQuited=0)"
            AP_EmpList.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        End With

        AP_Branch1.IsBranch = True
        ' With these setup codes, the default range is two days back through today when the
        ' current date is today, for example the 8th to the 10th. Otherwise the range comes from
        ' the current period ID.
        Select Case AP_Shared.SetupAD.CZID
            Case "TDP", "CPC", "KDP"
                With AP_PeriodDate1
                    .iRange = IIf(JS_Common.JS_IsWelvotro, 0, 2)
                    .Date1Enable = True
                    .Date2Enable = True
                    .DataLoad()
                    If DateDiff(DateInterval.Day, JS_Common.JS_CurrentDate, Today) = 0 Then
                        .Date1 = DateAdd(DateInterval.Day, -2, Today)
                        .Date2 = Today
                    Else
                        .PeriodID = JS_Common.JS_PeriodID
                    End If
                End With
            Case Else
                With AP_PeriodDate1
                    .iRange = IIf(JS_Common.JS_IsWelvotro, 0, 2)
                    .Date1Enable = True
                    .Date2Enable = True
                    .DataLoad()
                    .PeriodID = JS_Common.JS_PeriodID

                End With

        End Select

        ' When the branch picker is hidden, the panel and the form shrink by its height so no
        ' empty gap is left.
        If AP_Branch1.Visible = False Then
            pnlGroup.Height = pnlGroup.Height - AP_Branch1.Height
            Me.Height = Me.Height - AP_Branch1.Height
        End If
    End Sub

    ''' <summary>
    ''' Returns whatever ExecNonTrans returns. Exec uses this value to choose between the completion
    ''' message and the error message.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim b As New JS_SqlSvr
        With b
            .Svr.IsShowEx = False
            .Svr.LoginID = JS_Common.JS_LoginID
            .CustomerID = JS_Common.JS_CustomerID
            .InstantCreated()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spMachineTime_Run"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@EmpID", ParaFR.StaffID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@IsSyn", 0)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            Return .ExecNonTrans
        End With
    End Function

    Function BefRun() As Boolean
        ' The difference is counted in calendar days, so 1 Jan to 2 Feb (32) passes and 1 Jan to 3
        ' Feb (33) is rejected with an alert.
        If DateDiff(DateInterval.Day, AP_PeriodDate1.Date1, AP_PeriodDate1.Date2) > 32 Then
            JS_Funs.JS_ShowAlert(Me, "Anh/Chị chỉ được xử lý công trong 1 tháng.", "Thông báo . . .")
            Return False
        ElseIf AP_PeriodDate1.IsErrorDate1 Then
            Return False
        ElseIf AP_PeriodDate1.IsErrorDate2 Then
            Return False
        ElseIf AP.Func.AP_spExec("HRM") Then
            Return False
        End If
        Return True
    End Function

    Public Delegate Sub CallBack()
    Private Sub Exec()
        ' When called from the worker thread, Exec re-enters itself on the thread that owns the
        ' controls through Invoke. RunSP and the message updates then run there.
        If Me.InvokeRequired Then
            Dim c As New CallBack(AddressOf Exec)
            If c IsNot Nothing Then
                Me.Invoke(c, {})
            End If
        Else
            JS_Funs.JS_WaitFormShow()
            ' The wait form is closed on both branches, so it does not stay open after a failed
            ' run.
            If RunSP() = True Then
                JS_PrintBar1.Msg = String.Format("Xử lý công hoàn thành ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
                JS_Funs.JS_WaitFormClose()
            Else
                JS_PrintBar1.Msg = String.Format("Xử lý công gặp lỗi ({0} phút).", DateDiff(DateInterval.Minute, Time1, Now))
                JS_Funs.JS_WaitFormClose()
            End If
        End If
    End Sub

    Private Sub ClickRun(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If BefRun() = False Then
            Exit Sub
        ElseIf AP_Branch1.DataSave = False Then
            Exit Sub
        ElseIf AP_Depart.DataSave = False Then
            Exit Sub
        ElseIf AP_EmpList.DataSave = False Then
            Exit Sub
        End If

        ' Restarting Time1 here makes the elapsed minutes shown by Exec count from this click
        ' rather than from when the form opened.
        JS_PrintBar1.Msg = "Đang thực hiện..."
        Time1 = Now

        With ParaFR
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart.Text
            .StaffID = AP_EmpList.Text
        End With

        ' Lets the running message paint before the worker thread starts.
        Application.DoEvents()

        Dim t As New Thread(Sub() Exec())
        t.IsBackground = True
        t.Start()

    End Sub

End Class
