' Lets the user choose a period and a date range inside one month, then runs the Excel import that
' matches the current menu ID. Loading fills the calendars and the period list, and the period
' combo keeps the calendars in line with the chosen period. On print, BefRun checks the date
' order, the single month and the date locks before anything runs. Each import opens
' AP_ImportExcel with its own template. If that dialog returns OK, a stored procedure runs with
' the calendar dates and the login, and any rows it returns are shown as import errors.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR

Public Class HT_frmImport
    ''' <summary>
    ''' Date1 and Date2 seed the calendars on load and are written back only for menu IDs without an
    ''' import branch.
    ''' </summary>
    Public Property Date1 As Date = JS_CurrentDate
    Public Property Date2 As Date = JS_CurrentDate

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        cldDate1.DateTime = Date1
        cldDate2.DateTime = Date2
        'Display Period list
        Dim cls As New CL.AD_cmbPeriodList
        With cls
            .Combo = cmbPeriodID
            .iRange = 2
            .iPeriodic = 1
            .DataLoad()
        End With
        ' This comes after the calendars are filled from Date1/Date2, so the TextChanged handler
        ' can then replace them with the selected period's Date1 and Date2 columns.
        cmbPeriodID.Text = JS_PeriodID
        cmbPeriodID.Focus()
        ' For HT25 the calendars are locked, so the range can only come from the period selection.
        If MenuAllow.MenuID.Equals("HT25") = True Then
            cldDate1.Enabled = False
            cldDate2.Enabled = False
        End If
    End Sub

    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' The calendars follow the chosen period's own Date1 and Date2 columns, which keeps the
        ' imported range tied to the period.
        cldDate1.DateTime = CDate(cmbPeriodID.GetColumnValue("Date1", Today()))
        cldDate2.DateTime = CDate(cmbPeriodID.GetColumnValue("Date2", Today()))
        OnTextChanged(e)
    End Sub

    Private Sub cldDate1_Validated(sender As Object, e As EventArgs) Handles cldDate1.Validated
        ' Leaving the start date later than the end date pulls the end date forward. For example,
        ' From 15 Mar with To 10 Mar gives a diff of -5, so To becomes 15 Mar.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then cldDate2.DateTime = cldDate1.DateTime
    End Sub

    Private Sub cldDate2_Validated(sender As Object, e As EventArgs) Handles cldDate2.Validated
        ' This is the mirror rule: an end date earlier than the start pulls the start back to that
        ' same day.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then cldDate1.DateTime = cldDate2.DateTime
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' On a failed check the form stays open with the error markers shown, and DialogResult is
        ' not set.
        If BefRun() = False Then Exit Sub
        Select Case MenuAllow.MenuID
            Case "HTH" : HTH() '"Time by Hori."
            ' HTA shares the HTV template and procedure, and RunHTV passes MenuID so the procedure
            ' can tell the two apart.
            Case "HTV", "HTA" : HTV() '"Time by Verti."
            Case "HT21" : HT21() '"Item Value Present by Hori."
            Case "HT22" : HT22() '"Item Value Present by Verti."
            ' HT24 and HT25 both use the HT24.xlsx template, and MenuID tells them apart on the
            ' server.
            Case "HT24", "HT25" : HT245() '"Weekly Formulation Group"
            Case Else
                ' Menu IDs without an import only hand the chosen range back to the caller through
                ' Date1 and Date2.
                Date1 = cldDate1.DateTime
                Date2 = cldDate2.DateTime
        End Select
        ' This is reached after every branch, even when the Excel dialog was cancelled or errors
        ' were listed, and on a modal form it closes the dialog.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Function BefRun() As Boolean
        ' Markers from an earlier attempt are cleared first, so only the current failure is shown.
        JS_ErrorPro.Clear()
        Dim s As New JS_MsgResult
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            s.Msg1 = "Từ ngày phải <= Đến ngày."
            s.Msg2 = "From date must be <= To date."
            JS_ErrorPro.SetError(cldDate1, s.Msg)
            JS_ErrorPro.SetError(cldDate2, s.Msg)
            Return False
        End If
        ' A Month interval counts calendar month boundaries. So 31 Jan to 1 Feb gives 1 and is
        ' rejected, while 1 Mar to 31 Mar gives 0; the same month in different years gives a
        ' non-zero count as well.
        If DateDiff(DateInterval.Month, cldDate1.DateTime, cldDate2.DateTime) <> 0 Then
            s.Msg1 = "Từ ngày - Đến ngày phải cùng 1 tháng."
            s.Msg2 = "From date - To date must be the same Month."
            JS_ErrorPro.SetError(cldDate1, s.Msg)
            JS_ErrorPro.SetError(cldDate2, s.Msg)
            Return False
        End If
        Dim p As New JS_ParaFR
        With p
            .BranchID = JS_BranchID
            .MenuID = MenuAllow.MenuID
            .iFilter = 2
            .Date1 = cldDate1.DateTime
        End With
        ' The start date is checked first. The same parameter object is then reused with the end
        ' date, and the error goes on whichever calendar holds the locked date.
        s = JS_DateLocked(p)
        If s.IsTrue Then
            JS_ErrorPro.SetError(cldDate1, s.Msg)
            Return False
        End If
        p.Date1 = cldDate2.DateTime
        s = JS_DateLocked(p)
        If s.IsTrue Then
            JS_ErrorPro.SetError(cldDate2, s.Msg)
            Return False
        End If
        Return True
    End Function
#Region "HT21" '"Item Value Present by Hori."
    Private Sub HT21()
        ' The procedure runs only when the import dialog built for the HT21.xlsx template returns
        ' OK.
        Dim f As New AP_ImportExcel
        With f
            .Excel = "HT21.xlsx"
        End With
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            JS_WaitFormShow()
            RunHT21()
            JS_WaitFormClose()
        End If
    End Sub
    Private Function RunHT21() As Boolean
        Dim dt As DataTable
        ' Parameters are cleared before being added so that none left from an earlier command on
        ' JS_SVR are sent. The range comes from the calendars, not from the Date1/Date2
        ' properties.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHori_Imp"
            .SqlParaClear()
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            dt = .ReturnDataTable()
        End With
        ' An empty result means the import succeeded. Any returned row is treated as an error and
        ' listed for the user.
        If dt.Rows.Count > 0 Then
            AP_ShowImportErr(dt)
            Return False
        End If
        Return True
    End Function
#End Region
#Region "HT22" '"Item Value Present by Verti."
    Private Sub HT22()
        Dim f As New AP_ImportExcel
        With f
            .Excel = "HT22.xlsx"
        End With
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            JS_WaitFormShow()
            RunHT22()
            JS_WaitFormClose()
        End If
    End Sub
    ''' <summary>
    ''' This works like RunHT21 but calls the vertical-layout item procedure.
    ''' </summary>
    Private Function RunHT22() As Boolean
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVert_Imp"
            .SqlParaClear()
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            dt = .ReturnDataTable()
        End With
        If dt.Rows.Count > 0 Then
            AP_ShowImportErr(dt)
            Return False
        End If
        Return True
    End Function
#End Region
#Region "HT24, HT25" '"Weekly Formulation Group"
    ''' <summary>
    ''' Both weekly group menus use the HT24.xlsx template.
    ''' </summary>
    Private Sub HT245()
        Dim f As New AP_ImportExcel
        With f
            .Excel = "HT24.xlsx"
        End With
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            JS_WaitFormShow()
            RunHT245()
            JS_WaitFormClose()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the item and HTH imports, this one also sends MenuID, so one procedure serves HT24
    ''' and HT25.
    ''' </summary>
    Private Function RunHT245() As Boolean
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemGroup_Imp"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            dt = .ReturnDataTable()
        End With
        If dt.Rows.Count > 0 Then
            AP_ShowImportErr(dt)
            Return False
        End If
        Return True
    End Function
#End Region
#Region "HTH" '"Time by Hori."
    Private Sub HTH()
        Dim f As New AP_ImportExcel
        With f
            .Excel = "HTH.xlsx"
        End With
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            JS_WaitFormShow()
            RunHTH()
            JS_WaitFormClose()
        End If
    End Sub
    ''' <summary>
    ''' This works like RunHT21 but uses the horizontal time procedure, and it sends no MenuID.
    ''' </summary>
    Private Function RunHTH() As Boolean
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeHori_Imp"
            .SqlParaClear()
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            dt = .ReturnDataTable()
        End With
        If dt.Rows.Count > 0 Then
            AP_ShowImportErr(dt)
            Return False
        End If
        Return True
    End Function
#End Region
#Region "HTV" '"Time by Verti."
    Private Sub HTV()
        Dim f As New AP_ImportExcel
        With f
            .Excel = "HTV.xlsx"
        End With
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            JS_WaitFormShow()
            RunHTV()
            JS_WaitFormClose()
        End If
    End Sub
    ''' <summary>
    ''' MenuID is sent here because HTV and HTA both reach this procedure.
    ''' </summary>
    Private Function RunHTV() As Boolean
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVert_Imp"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            dt = .ReturnDataTable()
        End With
        If dt.Rows.Count > 0 Then
            AP_ShowImportErr(dt)
            Return False
        End If
        Return True
    End Function
#End Region
End Class
