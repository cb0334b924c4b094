' Drives a machine-schedule view. The user picks a machine category and a date range, and the form
' works out working days and capacity. It then pushes the same filter into three docked tab
' controls and loads them. Page 1 supplies the planned and empty capacity shown on the form. A
' tab-header button saves the machines checked on page 2, opens a rescheduling dialog and, on OK,
' reloads pages 1 and 2. Option Compare Text makes the Select Case on the button tag
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class MM_frmMachineScheV
    Private WithEvents ucPage1 As New MM_ucMachineScheV1
    Private WithEvents ucPage2 As New MM_ucMachineScheV2
    Private WithEvents ucPage3 As New MM_ucMachineScheV3

    ''' <summary>
    ''' Returns False and marks the offending control when the start date is after the end date or
    ''' the category combo fails validation. Earlier error marks are cleared first so they do not
    ''' linger.
    ''' </summary>
    Private Function BefData() As Boolean
        JS_Common.JS_ErrorPro.Clear()

        'Kiểm tra dl
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_Common.JS_ErrorPro.SetError(cldDate1, "Từ ngày phải <= Đến ngày.")
            Return False
        End If

        If JS_ErrorValidate(cmbMacCateID, "") Then Return False

        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        page1.Controls.Add(ucPage1)
        page2.Controls.Add(ucPage2)
        page3.Controls.Add(ucPage3)
        ucPage1.Dock = DockStyle.Fill
        ucPage2.Dock = DockStyle.Fill
        ucPage3.Dock = DockStyle.Fill

        ucPage1.IniGrid()
        ucPage2.IniGrid()
        ucPage3.IniGrid()

        With New EM_cmbCategory
            .Combo = cmbMacCateID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Setting both dates raises DateChanged, so the work-day count and capacity are filled in
        ' on load.
        cldDate1.DateTime = Today
        cldDate2.DateTime = JS_Date2(Today)
    End Sub

    Private Sub cmbMacCateID_TextChanged(sender As Object, e As EventArgs) Handles cmbMacCateID.TextChanged
        'Theo dõi sự thay đổi của mã máy
        txtMacCateName.Text = cmbMacCateID.GetColumnValue("MacCateName1")
        ' A category without a PlanDayMax value counts as zero per day, which gives zero capacity.
        nudPlanDayMax.Value = JS_IsNull(cmbMacCateID.GetColumnValue("PlanDayMax"), 0)

        ' Capacity is work days times the daily maximum: 22 days at 8 per day gives 176.
        ' DateChanged repeats this, so a change to either input keeps it current.
        nudCapacity.Value = nudWorkDay.Value * nudPlanDayMax.Value
    End Sub

    Private Sub DateChanged(sender As Object, e As EventArgs) Handles cldDate1.TextChanged, cldDate2.TextChanged
        'Tính ngày làm việc
        nudWorkDay.Value = CDec(JS_DayWork(cldDate1.DateTime, cldDate2.DateTime))

        'Tính năng lực
        nudCapacity.Value = nudWorkDay.Value * nudPlanDayMax.Value
    End Sub

    Private Sub btnData_Click(sender As Object, e As EventArgs) Handles btnData.Click
        If BefData() = False Then Return

        With ucPage1
            .MacCateID = cmbMacCateID.Text
            .Date1 = cldDate1.DateTime
            .Date2 = cldDate2.DateTime
            .WorkDay = nudWorkDay.Value
            .DataLoad()

            nudPlannedCap.Value = .PlannedCap
            nudEmptyCap.Value = .EmptyCap
        End With

        With ucPage2
            .MacCateID = cmbMacCateID.Text
            .Date1 = cldDate1.DateTime
            .Date2 = cldDate2.DateTime
            .WorkDay = nudWorkDay.Value
            .DataLoad
        End With

        With ucPage3
            .MacCateID = cmbMacCateID.Text
            ' Page 3 gets its own copy of the permissions and only the category, not the date
            ' range or work days.
            .MenuAllow = MenuAllow.Clone()
            .DataLoad
        End With

    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles XtraTabControl1.CustomHeaderButtonClick
        Dim strTag As String = JS_IsNull(e.Button.Tag.ToString, "")

        Select Case strTag
            Case "MS"
                ' The move action applies only while page 2 is selected; on other tabs the click
                ' is ignored.
                If XtraTabControl1.SelectedTabPage.Name.Equals(page2.Name) = False Then Return
                ' Both add and edit rights are required to move a schedule.
                If MenuAllow.IsAdd = False OrElse MenuAllow.IsEdit = False Then
                    AP_ShowStatusText("Anh/Chị không có quyền sửa lịch.")
                    Return
                End If
                If ucPage2.CheckedCount <= 0 Then
                    AP_ShowStatusText("Anh/Chị chưa chọn Máy để dời lịch.")
                    Return
                End If

                'Luu Lich
                With ucPage2
                    ' The checked machines are saved under the current session before the dialog
                    ' opens, and this save stays in place even if the dialog is cancelled.
                    .SessionID = MenuAllow.ParaFR.SessionID
                    .DataSave()
                End With

                'Dời lịch
                Using MM_frm As New MM_frmMachineScheV1
                With MM_frm
                    .MenuAllow = MenuAllow.Clone
                    .PlanDate1 = cldDate1.DateTime
                    .PlanDate2 = cldDate2.DateTime
                    .MoveDate = ucPage2.MoveDate
                    ' On cancel nothing is reloaded. On OK, page 1 and the capacity boxes are
                    ' refreshed before page 2, and page 3 is left as it is.
                    If .ShowDialog() <> DialogResult.OK Then Return
                    ucPage1.DataLoad()
                    nudPlannedCap.Value = ucPage1.PlannedCap
                    nudEmptyCap.Value = ucPage1.EmptyCap
                    ucPage2.DataLoad()
                End With
                End Using
        End Select
    End Sub
End Class
