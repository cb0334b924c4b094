' Runs a period-end closing sequence as numbered steps in two groups, accounting (grbGA) and
' payroll (grbHR), and each step opens a dialog from another module. The fields BranchID,
' PeriodID, Date1, Date2 and iData hold the working period. They are seeded from JS_Common on load
' and replaced when step 00 of either group (btnERP0 or btnHRM01) is confirmed, which also enables
' that group's later steps. Most step handlers fill a JS_MenuAllow for their menu ID and stop with
' a no-permission message unless the needed right is set. They then hand the working period and
' the permission object to the dialog. IsLot links steps: the average-cost views at steps 03 and
' 08 set it, and the norm-cost and real-cost steps read it.
Option Compare Text

Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AP_frmEndingFlow
    ''' <summary>
    ''' Working context shared by both groups; btnERP0 and btnHRM01 each overwrite BranchID,
    ''' PeriodID and the two dates, so whichever was confirmed last decides what the step dialogs
    ''' receive.
    ''' </summary>
    Private Property BranchID As String = ""
    Private Property PeriodID As String = ""
    Private Property Date1 As Date
    Private Property Date2 As Date
    ''' <summary>
    ''' Lot/serial mode passed to steps 05 and 07; set on load from CZID, then by whichever
    ''' average-cost view ran last.
    ''' </summary>
    Private Property IsLot As Boolean
    ''' <summary>
    ''' Carried only: received back from AP_frmEndingPeriod when step 00 is confirmed and handed to
    ''' most accounting step dialogs; this form does nothing else with it.
    ''' </summary>
    Private Property iData As Byte
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Date1 and Date2 both come from JS_Common.JS_CurrentDate through JS_Funs.JS_Date1 and
        ' JS_Date2, so dialogs opened before step 00 still get a date range.
        BranchID = JS_Common.JS_BranchID
        PeriodID = JS_Common.JS_PeriodID
        Date1 = JS_Funs.JS_Date1(JS_Common.JS_CurrentDate)
        Date2 = JS_Funs.JS_Date2(JS_Common.JS_CurrentDate)

        ' CustomButtonClick compares grbGA.Text with this exact text to tell whether step 00 has
        ' been confirmed, so changing one title means changing that test too.
        grbGA.Text = "Kế toán"
        grbHR.Text = "Tính lương"

        ' Under Option Compare Text the cases match regardless of letter case, e.g. "amp" takes
        ' the first branch. "MEY" leaves IsLot at its default False and only shows btnERP91; any
        ' other value follows the IsLotSeri setting.
        Select Case AP_Shared.SetupAD.CZID
            Case "AMP"
                IsLot = False
            Case "MEY"
                btnERP91.Visible = True
            Case Else
                IsLot = JS_Common.JS_SetupAP.IsLotSeri
        End Select

    End Sub
    ''' <summary>
    ''' Toggles the flyout from the accounting group's header button. On opening, btnBal and
    ''' btnDelMZ are enabled only once the title differs from the initial text, i.e. after btnERP0
    ''' rewrote it. String.Equals is an ordinal comparison and is not affected by Option Compare
    ''' Text.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbGA.CustomButtonClick
        If FlyoutPanel1.IsPopupOpen = True Then
            FlyoutPanel1.HidePopup()
        Else
            FlyoutPanel1.ShowPopup()

            btnBal.Enabled = Not grbGA.Text.Equals("Kế toán")
            btnDelMZ.Enabled = btnBal.Enabled
        End If

    End Sub
    ''' <summary>
    ''' Calls MZ_spRealCost_Reset for the working Date1 to Date2 range while the wait form shows. No
    ''' JS_MenuAllow is consulted here; the button is reachable only after CustomButtonClick enables
    ''' it.
    ''' </summary>
    Private Sub btnDelMZ_Click(sender As Object, e As EventArgs) Handles btnDelMZ.Click
        JS_Funs.JS_WaitFormShow()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MZ_spRealCost_Reset"
            ' JS_SVR is a single object held in JS_Common, so its parameter list is cleared before
            ' this call's two dates are added.
            .SqlParaClear()
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            .ExecNonTrans()
        End With
        JS_Funs.JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' Opens the recalculation dialog only for users with the add right on menu GRB; the permission
    ''' object goes with it.
    ''' </summary>
    Private Sub btnBal_Click(sender As Object, e As EventArgs) Handles btnBal.Click
        Dim mMenuAllow As New JS_MenuAllow
        With mMenuAllow
            .MenuID = "GRB"
            .MenuName = ""
            .UserID = JS_Common.JS_LoginID
            .BranchID = BranchID
            .AllowGet()
            If Not .IsAdd Then
                Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
            End If
        End With

        Dim frm As New GA.GA_frmReCalc With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub
#Region "GA"
    ''' <summary>
    ''' Step 00 picks the working period. The MZ91 permission is filled but not tested here;
    ''' AP_frmEndingPeriod receives it along with the current context, which it may change.
    ''' </summary>
    Private Sub btnERP0_Click(sender As Object, e As EventArgs) Handles btnERP0.Click
        lblStep.Text = "00"
        Dim mMenuAllow As New JS_MenuAllow
        With mMenuAllow
            .MenuID = "MZ91"
            .MenuName = ""
            .UserID = JS_Common.JS_LoginID
            .BranchID = BranchID
            .AllowGet()
        End With
        Dim frm As New AP_frmEndingPeriod With {.MenuAllow = mMenuAllow}
        With frm
            .BranchID = BranchID
            .PeriodID = PeriodID
            .Date1 = Date1
            .Date2 = Date2
            .iData = iData
            ' Only an OK result copies the dialog's branch, period, dates and iData back. Cancel
            ' leaves the previous context and the buttons' enabled state as they were.
            If .ShowDialog(JS_Common.JS_MainForm) = Windows.Forms.DialogResult.OK Then
                BranchID = .BranchID : PeriodID = .PeriodID
                Date1 = .Date1 : Date2 = .Date2
                iData = .iData

                btnERP1.Enabled = True
                btnERP2.Enabled = True
                btnERP3.Enabled = True
                ' The lot/serial variants of steps 03 and 08 are enabled only when the AP setup
                ' has IsLotSeri on, independent of CZID.
                btnERP31.Enabled = JS_Common.JS_SetupAP.IsLotSeri
                btnERP4.Enabled = True
                btnERP5.Enabled = True
                btnERP6.Enabled = True
                btnERP7.Enabled = True

                btnERP8.Enabled = True
                btnERP81.Enabled = JS_Common.JS_SetupAP.IsLotSeri
                btnERP9.Enabled = True
                btnERP91.Enabled = True
                btnERP10.Enabled = True
                btnERP11.Enabled = True

                ' The new title also unlocks btnBal and btnDelMZ through CustomButtonClick.
                ' Example: branch "HN" for March gives "Kế toán: HN : <first day> - <last day>" in
                ' the current culture's short date format.
                grbGA.Text = String.Format("Kế toán: {0} : {1} - {2}", BranchID, Date1.ToShortDateString, Date2.ToShortDateString)
            End If
        End With
    End Sub

    Private Sub btnERP1_Click(sender As Object, e As EventArgs) Handles btnERP1.Click
        lblStep.Text = "01"
        ' Permission pattern used by later steps: fill JS_MenuAllow for the step's menu ID, call
        ' AllowGet, and refuse with a message unless IsAdd is set.
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "GCK", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        ' GA_frmChecking receives only branch and period, with no dates or iData.
        Dim frm As New GA.GA_frmChecking With {.MenuAllow = mMenuAllow}
        With frm
            .BranchID = BranchID
            .PeriodID = PeriodID
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub

    Private Sub btnERP2_Click(sender As Object, e As EventArgs) Handles btnERP2.Click
        lblStep.Text = "02"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "FP", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        ' Depreciation gets branch, period and iData without any PeriodID check.
        Dim frm As New FA.FA_frmDepreciation
        With frm
            .BranchID = BranchID
            .PeriodID = PeriodID
            .iData = iData
            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub
    Private Sub btnERP3_Click(sender As Object, e As EventArgs) Handles btnERP3.Click
        lblStep.Text = "03"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "IMZ1", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New IM.IM_frmViewAvg1

        With frm
            ' With an empty PeriodID none of the context is assigned and the dialog keeps its own
            ' values; MenuAllow and iStep are set either way.
            If Not PeriodID.Equals("") Then
                .BranchID = BranchID
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                .iData = iData
            End If
            .MenuAllow = mMenuAllow
            ' The same view serves two steps; iStep is 3 here and 8 from btnERP8.
            .iStep = 3
            .ShowDialog(JS_Common.JS_MainForm)
            ' Runs after the dialog closes, whatever its result, so steps 05 and 07 then run
            ' without lot mode.
            IsLot = False
        End With
    End Sub

    Private Sub btnERP31_Click(sender As Object, e As EventArgs) Handles btnERP31.Click
        ' Shares label "03" with btnERP3 as its lot/serial counterpart.
        lblStep.Text = "03"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "IMZ2", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New IM.IM_frmViewAvg2

        With frm
            If Not PeriodID.Equals("") Then
                .BranchID = BranchID
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                .iData = iData
            End If
            .MenuAllow = mMenuAllow
            .iStep = 3
            .ShowDialog(JS_Common.JS_MainForm)
            ' Example: clicking btnERP3 then btnERP31 leaves IsLot True, so MZ_frmNormCost and
            ' MZ_frmRealCost get lot mode; the last of the four average-cost buttons clicked
            ' decides.
            IsLot = True
        End With
    End Sub
    Private Sub btnERP4_Click(sender As Object, e As EventArgs) Handles btnERP4.Click
        lblStep.Text = "04"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "FC", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New FA.FA_frmPreCostCalc

        With frm
            .BranchID = BranchID
            .PeriodID = PeriodID
            .iData = iData
            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub
    Private Sub btnERP5_Click(sender As Object, e As EventArgs) Handles btnERP5.Click
        lblStep.Text = "05"
        ' The only step that also sets EntryID, here "AEF", on its permission object.
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "MZ91", .MenuName = "", .EntryID = "AEF", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New MZ.MZ_frmNormCost

        With frm
            If Not PeriodID.Equals("") Then
                .BranchID = BranchID
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                .iData = iData
            End If
            ' Assigned outside the PeriodID check, so the chosen lot mode applies even when no
            ' period is passed.
            .IsLot = IsLot
            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub

    Private Sub btnERP6_Click(sender As Object, e As EventArgs) Handles btnERP6.Click
        lblStep.Text = "06"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "MZJ", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New MZ.MZ_frmJobAllo
        With frm
            ' Only period and dates are passed; MZ_frmJobAllo is given neither BranchID nor iData.
            If Not PeriodID.Equals("") Then
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
            End If

            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub
    Private Sub btnERP7_Click(sender As Object, e As EventArgs) Handles btnERP7.Click
        lblStep.Text = "07"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "MZ92", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New MZ.MZ_frmRealCost

        With frm
            If Not PeriodID.Equals("") Then
                .BranchID = BranchID
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                .iData = iData
            End If
            ' Same IsLot hand-off as step 05, so norm cost and real cost run in the same mode
            ' unless an average-cost view is run between them.
            .IsLot = IsLot
            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub

    Private Sub btnERP8_Click(sender As Object, e As EventArgs) Handles btnERP8.Click
        lblStep.Text = "08"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "IMZ1", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New IM.IM_frmViewAvg1

        With frm
            If Not PeriodID.Equals("") Then
                .BranchID = BranchID
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                .iData = iData
            End If
            .MenuAllow = mMenuAllow
            ' Same view as step 03, opened with iStep 8; it resets IsLot to False the same way.
            .iStep = 8
            .ShowDialog(JS_Common.JS_MainForm)
            IsLot = False
        End With
    End Sub

    Private Sub btnERP81_Click(sender As Object, e As EventArgs) Handles btnERP81.Click
        ' Label "081" marks the lot/serial counterpart of step 08.
        lblStep.Text = "081"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "IMZ2", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New IM.IM_frmViewAvg2

        With frm
            If Not PeriodID.Equals("") Then
                .BranchID = BranchID
                .PeriodID = PeriodID
                .Date1 = Date1
                .Date2 = Date2
                .iData = iData
            End If
            .MenuAllow = mMenuAllow
            .iStep = 8
            .ShowDialog(JS_Common.JS_MainForm)
            IsLot = True
        End With
    End Sub
    Private Sub btnERP9_Click(sender As Object, e As EventArgs) Handles btnERP9.Click
        lblStep.Text = "09"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "MZ93", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New MZ.MZ_frmClosing

        With frm
            ' No PeriodID check: branch, period and iData are assigned even when PeriodID is
            ' empty, as in steps 091 and 10.
            .BranchID = BranchID
            .PeriodID = PeriodID
            .iData = iData
            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub
    Private Sub btnERP91_Click(sender As Object, e As EventArgs) Handles btnERP91.Click
        ' btnERP91 is visible only when CZID is "MEY", as set on load.
        lblStep.Text = "0'9"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "MZ94", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New MZ.MZ_frmEnding

        With frm
            ' Receives the same fields as step 09 but is opened under menu MZ94.
            .BranchID = BranchID
            .PeriodID = PeriodID
            .iData = iData
            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With
    End Sub
    Private Sub btnERP10_Click(sender As Object, e As EventArgs) Handles btnERP10.Click
        lblStep.Text = "10"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "GCE", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New GA.GA_frmClosing

        With frm
            ' General accounting closing gets branch, period and iData, but not the dates.
            .BranchID = BranchID
            .PeriodID = PeriodID
            .iData = iData
            .MenuAllow = mMenuAllow
            .ShowDialog(JS_Common.JS_MainForm)
        End With

    End Sub
    Private Sub btnERP11_Click(sender As Object, e As EventArgs) Handles btnERP11.Click
        lblStep.Text = "11"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "ADS", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        ' Tests IsRun rather than IsAdd on menu ADS; btnHRM10 uses the same menu with IsAdd.
        If Not mMenuAllow.IsRun Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        ' iModule 1 goes with the accounting lock title below; btnHRM10 opens the same form with
        ' 2.
        Dim frm As New AP_frmPeriod_Lock With {.iModule = 1}

        With frm
            .PeriodID = PeriodID
            .Text = "Khóa dữ liệu kế toán"

            ' OK writes the chosen period only to the global JS_Common.JS_PeriodID. This form's
            ' PeriodID keeps its value until btnERP0 or btnHRM01 reloads it. The dialog is owned
            ' by this form, not the main form.
            If .ShowDialog(Me) = DialogResult.OK Then
                JS_Common.JS_PeriodID = .PeriodID
            End If
        End With
    End Sub
#End Region
#Region "HR"
    ''' <summary>
    ''' Payroll step 00 opens AD_frmSession with iRange 2 and no permission check.
    ''' </summary>
    Private Sub btnHRM01_Click(sender As Object, e As EventArgs) Handles btnHRM01.Click
        lblStep.Text = "00"
        Dim frm As New AD.AD_frmSession With {.iRange = 2}
        If frm.ShowDialog(JS_Common.JS_MainForm) = DialogResult.OK Then
            ' On OK the context is re-read from JS_Common rather than taken from the dialog, and
            ' the dates are recomputed from JS_CurrentDate. These are the fields the accounting
            ' steps also use, so this changes what later btnERP steps pass; iData is left as is.
            BranchID = JS_Common.JS_BranchID : PeriodID = JS_Common.JS_PeriodID
            Date1 = JS_Funs.JS_Date1(JS_Common.JS_CurrentDate)
            Date2 = JS_Funs.JS_Date2(JS_Common.JS_CurrentDate)

            ' btnHRM021 is not in this list, so its enabled state is never changed here.
            btnHRM02.Enabled = True
            btnHRM03.Enabled = True
            btnHRM04.Enabled = True
            btnHRM05.Enabled = True
            btnHRM06.Enabled = True
            btnHRM07.Enabled = True
            btnHRM08.Enabled = True
            btnHRM09.Enabled = True
            btnHRM10.Enabled = True

            ' Shows the payroll context in the group title; unlike grbGA, nothing reads this text
            ' back.
            grbHR.Text = String.Format("Tính lương: {0} : {1} - {2}", BranchID, Date1.ToShortDateString, Date2.ToShortDateString)
        End If
    End Sub
    Private Sub btnHRM02_Click(sender As Object, e As EventArgs) Handles btnHRM02.Click
        lblStep.Text = "HRM02"
        ' Payroll step dialogs receive only the permission object, none of the working period
        ' fields.
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HT39", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New HT.HT_frmMachineCalc With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub
    Private Sub btnHRM021_Click(sender As Object, e As EventArgs) Handles btnHRM021.Click
        lblStep.Text = "HRM021"
        ' Menu HT35 gates the edit dialog that sits between steps HRM02 and HRM03.
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HT35", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New HT.HT_frmMachineTime1Edit With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub
    Private Sub btnHRM03_Click(sender As Object, e As EventArgs) Handles btnHRM03.Click
        lblStep.Text = "HRM03"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HT99", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New HT.HT_frmMasterCalc With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub

    Private Sub btnHRM04_Click(sender As Object, e As EventArgs) Handles btnHRM04.Click
        lblStep.Text = "HRM04"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HT91", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        ' Steps HRM04 and HRM05 open two view dialogs under menus HT91 and HT92.
        Dim frm As New HT.HT_frmViewCheck1 With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub

    Private Sub btnHRM05_Click(sender As Object, e As EventArgs) Handles btnHRM05.Click
        lblStep.Text = "HRM05"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HT92", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If
        Dim frm As New HT.HT_frmViewCheck2 With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub

    Private Sub btnHRM06_Click(sender As Object, e As EventArgs) Handles btnHRM06.Click
        lblStep.Text = "HRM06"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HS99", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        ' Steps HRM06 and HRM07 use menus HS99 and HS92.
        Dim frm As New HS.HS_frmMaster_Calc With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub

    Private Sub btnHRM07_Click(sender As Object, e As EventArgs) Handles btnHRM07.Click
        lblStep.Text = "HRM07"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HS92", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        Dim frm As New HS.HS_frmAllowance_Calc With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub

    Private Sub btnHRM08_Click(sender As Object, e As EventArgs) Handles btnHRM08.Click
        lblStep.Text = "HRM08"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HI91", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If
        ' Steps HRM08 and HRM09 use menus HI91 and HI92.
        Dim frm As New HI.HI_frmInsurCalc_Calc With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub

    Private Sub btnHRM09_Click(sender As Object, e As EventArgs) Handles btnHRM09.Click
        lblStep.Text = "HRM09"
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "HI92", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If


        Dim frm As New HI.HI_frmPITCalc_Calc With {.MenuAllow = mMenuAllow}
        frm.ShowDialog(JS_Common.JS_MainForm)
    End Sub

    Private Sub btnHRM10_Click(sender As Object, e As EventArgs) Handles btnHRM10.Click
        ' Unlike the other steps, this handler leaves lblStep unchanged. It requires IsAdd on ADS,
        ' whereas btnERP11 checks IsRun.
        Dim mMenuAllow As New JS_MenuAllow With {.MenuID = "ADS", .MenuName = "", .UserID = JS_Common.JS_LoginID, .BranchID = BranchID}
        mMenuAllow.AllowGet()
        If Not mMenuAllow.IsAdd Then
            Call JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.") : Exit Sub
        End If

        ' iModule 2 goes with the payroll lock title below.
        Dim frm As New AP_frmPeriod_Lock With {.iModule = 2}

        With frm
            .PeriodID = PeriodID
            .Text = "Khóa dữ liệu lương"

            ' As in btnERP11, OK updates only the global JS_Common.JS_PeriodID, not this form's
            ' PeriodID.
            If .ShowDialog(Me) = DialogResult.OK Then
                JS_Common.JS_PeriodID = .PeriodID
            End If
        End With
    End Sub
#End Region
End Class
