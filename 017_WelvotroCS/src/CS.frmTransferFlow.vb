''' <summary>
''' Drives a transfer run in two exclusive modes, ERP and HRM, over a chosen period and data source.
''' Starting a mode with btnERP1 or btnHRM1 validates the data combo and locks through
''' CS_spTransferSYS_Lock. It then copies the period into Libs.JS_Common and switches the buttons so
''' that only that mode's steps and delete dialogs are usable and the form cannot close. btnERP9 or
''' btnHRM7 unlocks and returns to the idle layout. Step buttons either open child dialogs seeded
''' with the period, data ID and iData value, or run stored procedures through the shared
''' Libs.JS_Common.JS_SVR behind a wait form and a status message.
''' </summary>
Public Class CS_frmTransferFlow
    ''' <summary>
    ''' Loads the period picker and the data list. When the list holds exactly one entry, that entry
    ''' is preselected so the user need not pick it.
    ''' </summary>
    Private Sub IniForm()
        AP_PeriodDate1.DataLoad()

        With New CL.CS_cmbDataList
            .Combo = cmbDataID
            .DataLoad()
        End With
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0

        ' The iData selector starts at 2 and is editable only when SetupAP.IsDual is true.
        ' Otherwise the fixed value is still sent by SetiData and passed to the AT dialog.
        With AP_iData1
            .Visible = True
            .Enabled = Libs.JS_Common.SetupAP.IsDual
            .Value = 2

        End With
    End Sub
    ''' <summary>
    ''' Toggles the ERP layout. False is the running state: closing, the step group and both start
    ''' buttons are off, while ERP2 to ERP9 and the AT/OT delete buttons are on. True is the idle
    ''' state. Every HRM step button and btnDel3 stay off either way, so ControlEnable1(True) gives
    ''' the same layout as ControlEnable2(True).
    ''' </summary>
    Private Sub ControlEnable1(_Enable As Boolean)
        Me.CanClose = _Enable

        grbStep1.Enabled = _Enable

        btnERP1.Enabled = _Enable
        btnERP2.Enabled = Not _Enable
        btnERP3.Enabled = Not _Enable
        btnERP4.Enabled = Not _Enable
        btnERP5.Enabled = Not _Enable
        btnERP6.Enabled = Not _Enable
        btnERP7.Enabled = Not _Enable
        btnERP8.Enabled = Not _Enable
        btnERP9.Enabled = Not _Enable

        btnHRM1.Enabled = _Enable

        btnHRM2.Enabled = False
        btnHRM3.Enabled = False
        btnHRM4.Enabled = False
        btnHRM5.Enabled = False
        btnHRM6.Enabled = False
        btnHRM7.Enabled = False

        btnDel1.Enabled = Not _Enable
        btnDel2.Enabled = Not _Enable
        btnDel3.Enabled = False
    End Sub
    ''' <summary>
    ''' Mirror of ControlEnable1 for the HRM mode. False enables HRM2 to HRM7 and btnDel3, while
    ''' every ERP step and the AT/OT delete buttons stay off.
    ''' </summary>
    Private Sub ControlEnable2(_Enable As Boolean)
        Me.CanClose = _Enable

        grbStep1.Enabled = _Enable

        btnERP1.Enabled = _Enable

        btnERP2.Enabled = False
        btnERP3.Enabled = False
        btnERP4.Enabled = False
        btnERP5.Enabled = False
        btnERP6.Enabled = False
        btnERP7.Enabled = False
        btnERP8.Enabled = False
        btnERP9.Enabled = False

        btnHRM1.Enabled = _Enable

        btnHRM2.Enabled = Not _Enable
        btnHRM3.Enabled = Not _Enable
        btnHRM4.Enabled = Not _Enable
        btnHRM5.Enabled = Not _Enable
        btnHRM6.Enabled = Not _Enable
        btnHRM7.Enabled = Not _Enable

        btnDel1.Enabled = False
        btnDel2.Enabled = False
        btnDel3.Enabled = Not _Enable
    End Sub

    Private Function Disable(_IsDisable As Boolean) As Boolean
        ' The lock procedure is never called on the "Welvotro.MRP" database; lock and unlock
        ' report success there without touching the server.
        If Libs.JS_Common.JS_SVR.Svr.DataName.Equals("Welvotro.MRP") Then Return True
        With Libs.JS_Common.JS_SVR
            .Svr.IsShowEx = False
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferSYS_Lock"

            .SqlParaClear()
            .SqlParaAdd("@IsDisable", _IsDisable)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Sends the picker's Date1 and Date2 and the iData value to CS_spTransferSYS_Data. It returns
    ''' the ExecNonTrans success flag, which btnERP5 uses to choose between the failure and done
    ''' messages.
    ''' </summary>
    Private Function SetiData() As Boolean
        With Libs.JS_Common.JS_SVR
            .Svr.IsShowEx = False
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spTransferSYS_Data"

            .SqlParaClear()
            .SqlParaAdd("@Date1", AP_PeriodDate1.Date1)
            .SqlParaAdd("@Date2", AP_PeriodDate1.Date2)
            .SqlParaAdd("@iData", AP_iData1.Value)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Runs AD_spExecErrorFix with no parameters. Clearing still matters because the same JS_SVR
    ''' object carries every procedure call made by this form.
    ''' </summary>
    Private Function RunErrorFix() As Boolean
        With Libs.JS_Common.JS_SVR
            .Svr.IsShowEx = False
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spExecErrorFix"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Failure path shared by the handlers: it closes the wait form opened before the call and
    ''' posts the failure status text. It leaves the button layout untouched, so a failed lock keeps
    ''' the form idle and a failed unlock keeps it in the running state.
    ''' </summary>
    Private Sub ShowFail()
        Libs.JS_Funs.JS_WaitFormClose()
        AP.Func.AP_ShowStatusText("Thực hiện không thành công.")
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call IniForm()
        ' The form opens in the idle layout, with only the start buttons, the step group and
        ' closing enabled.
        Me.iStatus = 1
        Call ControlEnable1(True)
    End Sub

    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        ' Fills the name box and the IsOnlyAT check from the selected row's columns. btnERP4 later
        ' passes IsOnlyAT on to the AT dialog.
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
        chkIsOnlyAT.Checked = cmbDataID.GetColumnValue("IsOnlyAT")
    End Sub

    Private Sub btnDel1_Click(sender As Object, e As EventArgs) Handles btnDel1.Click
        ' The three delete dialogs differ only in KindID. AT and OT are reachable in ERP mode and
        ' HR in HRM mode, following the enable tables above.
        With New CS_frmTransferDel
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .KindID = "AT"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnDel2_Click(sender As Object, e As EventArgs) Handles btnDel2.Click
        With New CS_frmTransferDel
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .KindID = "OT"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnDel3_Click(sender As Object, e As EventArgs) Handles btnDel3.Click
        With New CS_frmTransferDel
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .KindID = "HR"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnERP1_Click(sender As Object, e As EventArgs) Handles btnERP1.Click
        ' Stops when the data combo fails validation, before anything is locked.
        If Libs.JS_Funs.JS_ErrorValidate(cmbDataID, "") Then Exit Sub

        Libs.JS_Funs.JS_WaitFormShow()
        ' The lock comes first, and the layout switches only after it succeeds. On the
        ' Welvotro.MRP database Disable returns True at once, so the switch always happens there.
        If Not Disable(True) Then ShowFail() : Exit Sub
        Call ControlEnable1(False)

        ' Publishes the period ID and the period's end date to the shared Libs.JS_Common at the
        ' start of the run.
        Libs.JS_Common.JS_PeriodID = AP_PeriodDate1.PeriodID
        Libs.JS_Common.JS_CurrentDate = AP_PeriodDate1.Date2

        Libs.JS_Funs.JS_WaitFormClose()
        AP.Func.AP_ShowStatusText("Đã thực hiện xong.")
    End Sub

    Private Sub btnERP2_Click(sender As Object, e As EventArgs) Handles btnERP2.Click
        ' The CL dialog serves both modes, with StepID CL here and HL from btnHRM2.
        With New CS_frmTransferCL
            .MenuAllow = Me.MenuAllow.Clone
            .DataID = cmbDataID.Text
            .StepID = "CL"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnERP3_Click(sender As Object, e As EventArgs) Handles btnERP3.Click
        With New CS_frmTransferOT
            .MenuAllow = Me.MenuAllow.Clone
            .DataID = cmbDataID.Text
            .ShowDialog()

        End With
    End Sub

    Private Sub btnERP4_Click(sender As Object, e As EventArgs) Handles btnERP4.Click
        With New CS_frmTransferAT
            .MenuAllow = Me.MenuAllow.Clone
            .DataID = cmbDataID.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' The AT dialog gets the fullest context: the period bounds, the iData value and the
            ' IsOnlyAT flag of the selected row.
            .iData = AP_iData1.Value
            .IsOnlyAT = chkIsOnlyAT.Checked
            .ShowDialog()
        End With
    End Sub

    Private Sub btnERP5_Click(sender As Object, e As EventArgs) Handles btnERP5.Click
        Libs.JS_Funs.JS_WaitFormShow()
        If Not SetiData() Then ShowFail() : Exit Sub

        Libs.JS_Funs.JS_WaitFormClose()
        AP.Func.AP_ShowStatusText("Đã thực hiện xong.")
    End Sub
    Private Sub btnERP6_Click(sender As Object, e As EventArgs) Handles btnERP6.Click
        Libs.JS_Funs.JS_WaitFormShow()
        If Not RunErrorFix() Then ShowFail() : Exit Sub

        Libs.JS_Funs.JS_WaitFormClose()
        AP.Func.AP_ShowStatusText("Đã thực hiện xong.")
    End Sub

    Private Sub btnERP7_Click(sender As Object, e As EventArgs) Handles btnERP7.Click
        ' Opens the menu item with MenuID GRP in the MDI host through a fresh JS_MenuAllow.
        ' btnERP8 does the same for GRB.
        Dim _Menu As New Libs.JS_MenuAllow
        With _Menu
            .MenuID = "GRP" : .MenuName = ""
        End With
        AP.AP_Menu.MenuMdi(_Menu)
    End Sub

    Private Sub btnERP8_Click(sender As Object, e As EventArgs) Handles btnERP8.Click
        Dim _Menu As New Libs.JS_MenuAllow
        With _Menu
            .MenuID = "GRB" : .MenuName = ""
        End With
        AP.AP_Menu.MenuMdi(_Menu)
    End Sub

    Private Sub btnERP9_Click(sender As Object, e As EventArgs) Handles btnERP9.Click
        Libs.JS_Funs.JS_WaitFormShow()
        ' Unlocks and restores the idle layout. If the unlock fails, the form stays in the running
        ' state and still cannot close.
        If Not Disable(False) Then ShowFail() : Exit Sub
        Call ControlEnable1(True)

        Libs.JS_Funs.JS_WaitFormClose()
        AP.Func.AP_ShowStatusText("Đã thực hiện xong.")
    End Sub

    Private Sub btnHRM1_Click(sender As Object, e As EventArgs) Handles btnHRM1.Click
        ' Same sequence as btnERP1, but it switches to the HRM layout through ControlEnable2.
        If Libs.JS_Funs.JS_ErrorValidate(cmbDataID, "") Then Exit Sub

        Libs.JS_Funs.JS_WaitFormShow()
        If Not Disable(True) Then ShowFail() : Exit Sub
        Call ControlEnable2(False)

        Libs.JS_Common.JS_PeriodID = AP_PeriodDate1.PeriodID
        Libs.JS_Common.JS_CurrentDate = AP_PeriodDate1.Date2

        Libs.JS_Funs.JS_WaitFormClose()
        AP.Func.AP_ShowStatusText("Đã thực hiện xong.")
    End Sub

    Private Sub btnHRM2_Click(sender As Object, e As EventArgs) Handles btnHRM2.Click
        With New CS_frmTransferCL
            .MenuAllow = Me.MenuAllow.Clone
            .DataID = cmbDataID.Text
            .StepID = "HL"
            .ShowDialog()
        End With
    End Sub

    Private Sub btnHRM3_Click(sender As Object, e As EventArgs) Handles btnHRM3.Click
        With New CS_frmTransferHR
            .MenuAllow = Me.MenuAllow.Clone
            .DataID = cmbDataID.Text
            .ShowDialog()

        End With
    End Sub

    Private Sub btnHRM4_Click(sender As Object, e As EventArgs) Handles btnHRM4.Click
        With New CS_frmTransferHT
            .MenuAllow = Me.MenuAllow.Clone
            .DataID = cmbDataID.Text
            ' The HT dialog receives the period ID instead of the date bounds.
            .PeriodID = AP_PeriodDate1.PeriodID
            .ShowDialog()
        End With
    End Sub

    Private Sub btnHRM7_Click(sender As Object, e As EventArgs) Handles btnHRM7.Click
        Libs.JS_Funs.JS_WaitFormShow()
        ' HRM counterpart of btnERP9. It leaves the form running on a failed unlock.
        If Not Disable(False) Then ShowFail() : Exit Sub
        Call ControlEnable2(True)

        Libs.JS_Funs.JS_WaitFormClose()
        AP.Func.AP_ShowStatusText("Đã thực hiện xong.")

    End Sub

End Class
