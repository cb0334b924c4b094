' Recalculates stored balances for a chosen period range by running a fixed series of stored
' procedures on the shared server object. Load sets up the period picker and Shown may replace its
' start period. The print bar's click copies the picker's dates and period IDs into a JS_ParaFR
' and runs the procedure group for each ticked checkbox in a set order. A success flag is kept
' across all groups, and the alert and OK result appear only when every executed call returned
' True.
#Region "-->Imports"
Imports Welvotro.Libs
#End Region

Public Class GA_frmReCalc
#Region "-->Declare form"
    '--->Cập nhật lại số dư
#End Region

#Region "-->Private functions to form"
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so when EntryID is non-empty this replaces the PeriodID1 that
        ' Load took from SetupAD with the common current period.
        If Me.MenuAllow.EntryID.Equals("") Then Return
        AP_PeriodList1.PeriodID1 = JS_Common.JS_PeriodID
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DataLoad runs after iRange and TransID are set, and the period IDs are assigned
        ' afterwards so they apply to the loaded list.
        With AP_PeriodList1
            .iRange = 0                 'Chỉ hiển thị kỳ tiếp theo
            .TransID = Me.MenuAllow.MenuID
            .DataLoad()

            '20180131
            'Load lại kỳ kết chuyển
            .PeriodID1 = AP.AP_Shared.SetupAD.PeriodID0
            .PeriodID2 = AP.AP_Shared.SetupAD.PeriodID2
        End With

        ' The print button acts as the execute button here, so only users with add rights on this
        ' menu can start a recalculation.
        Me.JS_PrintBar1.PrintEnable = Me.MenuAllow.IsAdd
    End Sub

    Private Sub ClickExec(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Every procedure gets its period bounds from this one snapshot of the picker, so all
        ' groups use the same range.
        Dim _FR As New JS_ParaFR
        Dim _kt As Boolean = True

        With _FR
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
        End With

        JS_Funs.JS_WaitFormShow()

        ' Groups run in checkbox order and a failure does not stop later groups. It only clears
        ' _kt, so with chk1 and chk3 ticked and IVB failing, GAB still runs.
        If chk1.Checked Then
            ' ErrorFix runs before IVB inside the same group and takes no period parameters.
            If Not ErrorFix() Then _kt = False
            If Not IVB(_FR) Then _kt = False
        End If
        If chk2.Checked Then
            If Not DMB(_FR) Then _kt = False
        End If
        If chk3.Checked Then
            If Not GAB(_FR) Then _kt = False
        End If
        If chk4.Checked Then
            If Not PMP(_FR) Then _kt = False
        End If
        If chk5.Checked Then
            If Not SMP(_FR) Then _kt = False
        End If
        If chk6.Checked Then
            If Not MOM(_FR) Then _kt = False
            If Not MOF(_FR) Then _kt = False
        End If

        ' On any failure no message is shown here and the dialog stays open, but the wait form is
        ' still closed below.
        If _kt Then
            Welvotro.Libs.JS_Funs.JS_ShowAlert(Me, "Cập nhật lại số dư thành công.", "Thông báo . . .")
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        JS_Funs.JS_WaitFormClose()
    End Sub
#End Region

#Region "-->Getdatas"
    Private Function ErrorFix() As Boolean
        ' The With blocks in this region all share JS_SVR, so each one sets the command type and
        ' text and clears parameters before adding its own.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spExecErrorFix"
            .SqlParaClear()
            ' Unlike the other calls, this runs through ExecNonTrans, not ExecNonQuery.
            Return .ExecNonTrans
        End With
    End Function

    Private Function IVB(_FR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YZ_spItemBal_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", _FR.PeriodID1)
            .SqlParaAdd("@PeriodID2", _FR.PeriodID2)
            Return .ExecNonQuery
        End With
    End Function

    Private Function GAB(_FR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YZ_spAcctBal_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", _FR.PeriodID1)
            .SqlParaAdd("@PeriodID2", _FR.PeriodID2)
            Return .ExecNonQuery
        End With
    End Function

    Private Function DMB(_FR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YZ_spDebtBal_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", _FR.PeriodID1)
            .SqlParaAdd("@PeriodID2", _FR.PeriodID2)
            Return .ExecNonQuery
        End With
    End Function

    Private Function PMP(_FR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spViewPrice_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", _FR.PeriodID1)
            .SqlParaAdd("@PeriodID2", _FR.PeriodID2)
            Return .ExecNonQuery
        End With
    End Function

    Private Function SMP(_FR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spViewPrice_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", _FR.PeriodID1)
            .SqlParaAdd("@PeriodID2", _FR.PeriodID2)
            Return .ExecNonQuery
        End With
    End Function

    Private Function MOM(_FR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spViewPeriodM_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", _FR.PeriodID1)
            .SqlParaAdd("@PeriodID2", _FR.PeriodID2)
            Return .ExecNonQuery
        End With
    End Function

    Private Function MOF(_FR As JS_ParaFR) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spViewPeriodF_Calc2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", _FR.PeriodID1)
            .SqlParaAdd("@PeriodID2", _FR.PeriodID2)
            Return .ExecNonQuery
        End With
    End Function
#End Region
End Class
