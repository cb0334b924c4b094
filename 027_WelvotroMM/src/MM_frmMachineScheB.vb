' Runs a three-step wizard in which each tab page hosts one step control and only one page is
' visible at a time, while the print bar's Print, Grid and Pivot buttons act as Load, Back and
' Next. The caller must set MPMRowID and PlanRow before the form loads; both are handed to every
' step, and the plan dates entered on step 1 are pushed into the steps before each DataLoad. Next
' runs BefNext first, then moves forward, and leaving step 2 requires ucStep2.DataSave to succeed.
' On step 3 it saves through BefSave, DataSaveB2 and DataSaveA in that order, then returns
' DialogResult.OK.
Option Compare Text
Imports Welvotro.Libs
Public Class MM_frmMachineScheB
    ''' <summary>
    ''' Me_Load reads the ItemID, ItemName1, UMID, MasterQty, PlanDate1, PlanDate2 and DevDateSO
    ''' columns of PlanRow, and BefNext reads SODRowID, so PlanRow must carry all of them.
    ''' </summary>
    Property MPMRowID As String
    Property PlanRow As DataRow

    ''' <summary>
    ''' The step controls are created with the form and kept for its lifetime, so going Back only
    ''' hides pages and leaves each step's loaded data in place.
    ''' </summary>
    Private Property ucStep1 As New MM_ucMachineScheB1
    Private Property ucStep2 As New MM_ucMachineScheB2
    Private Property ucStep3 As New MM_ucMachineScheB3

    ''' <summary>
    ''' Dates can be edited only on step 1, so later steps always work with the range that was
    ''' validated there. Setting nudCapacity.Visible also shows or hides the related labels through
    ''' nudCapacity_VisibleChanged. Values other than 1 to 3 change nothing.
    ''' </summary>
    Private Sub ShowPage(ByVal iStep As Byte)
        Select Case iStep
            Case 1
                tabPlan.SelectedTabPage = page1
                page1.PageVisible = True
                page2.PageVisible = False
                page3.PageVisible = False
                cldPlanDate1.Enabled = True
                cldPlanDate2.Enabled = True
                nudCapacity.Visible = False
                With JS_PrintBar1
                    JS_PrintBar1.GridEnable = False
                    JS_PrintBar1.PivotEnable = True
                    JS_PrintBar1.PrintText1 = "Đọc dữ liệu"
                    JS_PrintBar1.GridText1 = "Quay lại"
                    JS_PrintBar1.PivotText1 = "Đi tiếp"
                End With
            Case 2
                tabPlan.SelectedTabPage = page2
                page1.PageVisible = False
                page2.PageVisible = True
                page3.PageVisible = False
                cldPlanDate1.Enabled = False
                cldPlanDate2.Enabled = False
                nudCapacity.Visible = False
                With JS_PrintBar1
                    JS_PrintBar1.GridEnable = True
                    JS_PrintBar1.PivotEnable = True
                    JS_PrintBar1.PrintText1 = "Đọc dữ liệu"
                    JS_PrintBar1.GridText1 = "Quay lại"
                    JS_PrintBar1.PivotText1 = "Đi tiếp"
                End With
            Case 3
                tabPlan.SelectedTabPage = page3
                page1.PageVisible = False
                page2.PageVisible = False
                page3.PageVisible = True
                cldPlanDate1.Enabled = False
                cldPlanDate2.Enabled = False
                nudCapacity.Visible = True
                With JS_PrintBar1
                    JS_PrintBar1.GridEnable = True
                    JS_PrintBar1.PivotEnable = True
                    JS_PrintBar1.PrintText1 = "Tính và xếp lịch"
                    JS_PrintBar1.GridText1 = "Quay lại"
                    JS_PrintBar1.PivotText1 = "Lưu lịch"
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Restores the same Grid/Pivot enable states that ShowPage sets for the current page, without
    ''' touching captions or the date controls.
    ''' </summary>
    Private Sub ShowButton()
        Select Case tabPlan.SelectedTabPage.Name
            Case page1.Name
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
            Case page2.Name
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = True
            Case page3.Name
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub
    ''' <summary>
    ''' Clears old errors, then checks the current page. Example: Date1 on the 10th and Date2 on the
    ''' 9th gives DateDiff -1, which fails. When SODRowID is non-empty, Date2 may not fall after
    ''' cldDevDateSO.
    ''' </summary>
    Private Function BefNext() As Boolean
        JS_ErrorPro.Clear()
        JS_PrintBar1.Msg = ""
        Select Case tabPlan.SelectedTabPage.Name
            Case page1.Name
                If DateDiff(DateInterval.Day, cldPlanDate1.DateTime, cldPlanDate2.DateTime) < 0 Then
                    JS_ErrorPro.SetError(cldPlanDate1, "Từ ngày phải <= Đến ngày.")
                    Return False
                End If
                If Not PlanRow("SODRowID").Equals("") Then
                    If DateDiff(DateInterval.Day, cldPlanDate2.DateTime, cldDevDateSO.DateTime) < 0 Then
                        JS_ErrorPro.SetError(cldPlanDate2, "Lịch sản xuất phải hoàn thành trước ngày giao hàng.")
                        Return False
                    End If
                End If
            Case page2.Name
                If ucStep2.SelectedCount <= 0 Then
                    JS_PrintBar1.Msg = "Anh/Chị chưa chọn máy để xếp lịch."
                    Return False
                End If
            Case page3.Name
                If ucStep3.PlanQty <= 0 Then
                    JS_PrintBar1.Msg = "Anh/Chị chưa chưa nhấn nút tính Xếp lịch."
                    Return False
                End If
        End Select
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ucStep1.Dock = DockStyle.Fill
        ucStep2.Dock = DockStyle.Fill
        ucStep3.Dock = DockStyle.Fill
        page1.Controls.Add(ucStep1)
        page2.Controls.Add(ucStep2)
        page3.Controls.Add(ucStep3)

        With ucStep1
            .MPMRowID = MPMRowID
            .PlanRow = PlanRow
            .IniGrid()
        End With
        With ucStep2
            .MPMRowID = MPMRowID
            .PlanRow = PlanRow
            ' The dates are still the designer values at this point; ClickData and ClickNext push
            ' the current dates again before each DataLoad.
            .Date1 = cldPlanDate1.DateTime
            .Date2 = cldPlanDate2.DateTime
            .SessionID = MenuAllow.ParaFR.SessionID
            .IniGrid()
        End With
        With ucStep3
            .MPMRowID = MPMRowID
            .PlanRow = PlanRow
            .Date1 = cldPlanDate1.DateTime
            .Date2 = cldPlanDate2.DateTime
            .SessionID = MenuAllow.ParaFR.SessionID
            .IniGrid()
        End With
        txtItemID.Text = PlanRow("ItemID")
        txtItemName.Text = PlanRow("ItemName1")
        txtUMID.Text = PlanRow("UMID")
        nudMasterQty.Value = PlanRow("MasterQty")
        ' Setting the dates can raise TextChanged, which recomputes nudWorkDay through
        ' DateChanged.
        cldPlanDate1.DateTime = PlanRow("PlanDate1")
        cldPlanDate2.DateTime = PlanRow("PlanDate2")
        ' A null DevDateSO falls back to PlanDate2, so the delivery check passes until Date2 is
        ' moved later.
        cldDevDateSO.DateTime = JS_IsNull(PlanRow("DevDateSO"), cldPlanDate2.DateTime)

        ShowPage(1)
        ShowFull()
        ucStep1.DataLoad()
    End Sub
    ''' <summary>
    ''' Reloads the data of the current step. On page 3 the free capacity may fall up to 5% short:
    ''' with EmptyCap 1000 the limit is 1050, so MasterQty 1050 proceeds and 1100 is blocked.
    ''' </summary>
    Private Sub ClickData(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Select Case tabPlan.SelectedTabPage.Name
            Case page1.Name
                ucStep1.DataLoad()
            Case page2.Name
                With ucStep2
                    .Date1 = cldPlanDate1.DateTime
                    .Date2 = cldPlanDate2.DateTime
                    .DataLoad()
                End With
            Case page3.Name
                If CDbl(nudEmptyCap.Value) * 1.05 < CDbl(nudMasterQty.Value) Then
                    JS_PrintBar1.Msg = "(Thời gian + Máy) anh/chị chọn không đủ năng lực để chạy."
                    Exit Sub
                End If
                ucStep3.PlanCalc()
        End Select
    End Sub
    ''' <summary>
    ''' Page 1 has no Back, because its Grid button is disabled.
    ''' </summary>
    Private Sub ClickPrev(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Select Case tabPlan.SelectedTabPage.Name
            Case page2.Name
                ShowPage(1)
            Case page3.Name
                ShowPage(2)
        End Select
    End Sub
    ''' <summary>
    ''' Leaving page 2 passes work days, quantity and dates to step 3, then reads Capacity and
    ''' EmptyCap back for the check in ClickData.
    ''' </summary>
    Private Sub ClickNext(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        If Not BefNext() Then Exit Sub
        Select Case tabPlan.SelectedTabPage.Name
            Case page1.Name
                ShowPage(2)
                With ucStep2
                    .Date1 = cldPlanDate1.DateTime
                    .Date2 = cldPlanDate2.DateTime
                    .DataLoad()
                End With
            Case page2.Name
                If Not ucStep2.DataSave Then Exit Sub
                ShowPage(3)
                With ucStep3
                    .WorkDay = nudWorkDay.Value
                    .MasterQty = nudMasterQty.Value
                    .Date1 = cldPlanDate1.DateTime
                    .Date2 = cldPlanDate2.DateTime
                    .DataLoad()
                    nudCapacity.Value = .Capacity
                    nudEmptyCap.Value = .EmptyCap
                End With
            Case page3.Name
                ' A new session ID is assigned before the save checks, so it stays replaced even
                ' when a save returns False. A failing step stops the chain after the earlier
                ' saves have already run.
                MenuAllow.ParaFR.SessionID = JS_NewID()
                With ucStep3
                    If Not .BefSave Then Exit Sub
                    If Not .DataSaveB2 Then Exit Sub
                    If Not .DataSaveA Then Exit Sub
                End With
                ' Setting DialogResult closes a form shown modally and reports success to the
                ' caller.
                Me.DialogResult = DialogResult.OK
        End Select
    End Sub
    ''' <summary>
    ''' Runs after a print-bar click, reapplying the button states for whichever page is now
    ''' selected.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ShowButton()
    End Sub
    Private Sub DateChanged(sender As Object, e As EventArgs) Handles cldPlanDate2.TextChanged, cldPlanDate1.TextChanged
        ' Changing either date recomputes the work-day count that step 3 receives on Next.
        nudWorkDay.Value = JS_DayWork(cldPlanDate1.DateTime, cldPlanDate2.DateTime)
    End Sub
    ''' <summary>
    ''' ShowPage toggles only nudCapacity, so its labels and nudEmptyCap follow its visibility here.
    ''' </summary>
    Private Sub nudCapacity_VisibleChanged(sender As Object, e As EventArgs) Handles nudCapacity.VisibleChanged
        lblCapacity.Visible = nudCapacity.Visible
        lblEmptyCap.Visible = nudCapacity.Visible
        nudEmptyCap.Visible = nudCapacity.Visible
    End Sub
End Class
