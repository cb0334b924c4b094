' A form that builds a delivery-schedule report from lookup pickers and a date period, then shows
' it as a printed report, a banded grid or a pivot. Load wires the pickers and the period, and
' IniGrid sets up the grid and the two option groups. Each print-bar button runs BefPrint, then
' Print with mode 1 (report), 2 (grid) or 3 (pivot). Print saves the picker selections, copies
' them into ParaFR, and calls RunSP, which fills DataFR from the stored procedure. In grid mode,
' cell clicks open an order or edit its delivery date, and overdue cells are painted red.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.AP

Public Class SM_rpt64Schd
    Private Sub IniGrid()
        With dgcGrid
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim oBandLayout As New JS_BandLayout
        With oBandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created from the data source only when the saved band layout
            ' produced none, so a stored layout is kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .Value = 3
            ' String.Equals is ordinal and case-sensitive, unlike "=" under Option Compare Text,
            ' so the setup code must match "HNF" exactly.
            .IsChecked = AP_Shared.SetupAD.CZID.Equals("HNF")
        End With

        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub

    ''' <summary>
    ''' Must run after BefPrint has set Date1 to today. If today is Mar 10 and Date2 is Mar 15,
    ''' columns run from Mar 9 to Mar 15, and the Mar 9 column becomes the overdue column.
    ''' </summary>
    Private Sub DateCol()
        Dim oBand As New JS_BandLayout
        With oBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
        End With

        With AP_PeriodDate1
            Dim dDate1 As Date = DateAdd(DateInterval.Day, -1, .Date1)
            ' Saved so CustomDrawCell can match this column by name and paint it.
            OverDueCol = JS_Funs.JS_Date2Col(dDate1)
            oBand.DateColAdd(dDate1, .Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", -1, -1, True, 3)
        End With

        dgbGrid.HideBand()
        CType(dgbGrid.Columns.Item(OverDueCol), DevExpress.XtraGrid.Columns.GridColumn).Caption = "Trễ hẹn"

    End Sub
    ''' <summary>
    ''' Checks run on every print, grid and pivot request. Date1 is replaced with today after
    ''' the span check, and the span is measured from today.
    ''' </summary>
    Private Function BefPrint() As Boolean
        JS_ErrorPro.Clear()

        If DateDiff(DateInterval.Day, Now.Date, AP_PeriodDate1.Date2) < 0 Then
            JS_Funs.JS_ShowAlert(Me, "Lịch in phải sau ngày hiện tại.", "Thông báo . . .")
            Return False
        End If

        ' A span of more than 93 days from today is rejected, e.g. Date2 today + 94.
        If DateDiff(DateInterval.Day, Now.Date, AP_PeriodDate1.Date2) > 93 Then
            JS_Funs.JS_ShowAlert(Me, "Anh/Chị chỉ có thể in lịch giao hàng trong vòng 90 ngày, kể từ hôm nay.", "Thông báo . . .")
            Return False
        End If

        AP_PeriodDate1.Date1 = Now.Date

        ' Rejects a run where all five of these filters are left at "%". Color, size and branch
        ' are not part of this check.
        If AP_ObjListed1.Text.Equals("%") AndAlso _
            AP_ItemListed1.Text.Equals("%") AndAlso _
            AP_Store1.Text.Equals("%") AndAlso _
            AP_SOListed1.Text.Equals("%") AndAlso _
            AP_Creator1.Text.Equals("%") Then

            Dim sErrorPro As String
            sErrorPro = Func.AP_ShowAlertPanel("ErrorPrt")
            ' Each of the five pickers is flagged with the same message from the alert panel.
            AP_ObjListed1.IsErrorValidate(sErrorPro)
            AP_ItemListed1.IsErrorValidate(sErrorPro)
            AP_Store1.IsErrorValidate(sErrorPro)
            AP_SOListed1.IsErrorValidate(sErrorPro)
            AP_Creator1.IsErrorValidate(sErrorPro)
            Return False
        End If

        Return True
    End Function
    Private Sub Print(ByVal iReturn As Byte)
        ' Text of 12 or more characters is treated as one specific order, so the order-status
        ' filter becomes 0 and reaches the procedure as @iSO.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0 ' Chọn 1 Đơn hàng cụ thể

        ' Each picker must save its selection. The first one that fails stops the run before any
        ' parameter is built.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_Store1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .StoreID = AP_Store1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            .IsChecked = optSO.IsChecked
            ' True only in grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The order-status and customer-scope option values reach the procedure as @iSO and
            ' @iObject.
            .iFilter = optSO.Value
            .iReport = optObj.Value
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected + _
                        AP_Store1.TextSelected + AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected + _
                        AP_Creator1.TextSelected
        End With

        ' If RunSP fails, nothing is shown and the previous grid contents stay in place.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                ' Date columns are rebuilt before binding so the data can fill the per-day columns
                ' for the current period.
                DateCol()
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named from JS_OutputName, the same value sent as
                    ' @OutputName. Any "]" is doubled so the name stays inside the bracketed
                    ' identifier.
                    .PivotStr = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_SM_tmp64Schd2]"

                End With
                FR.FR_MenuFR.PivotShow(oPivot)

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)

        End Select
    End Sub
    ''' <summary>
    ''' Filled by Print and read by RunSP. Its SessionID is read during Load but is not assigned
    ''' anywhere in this class.
    ''' </summary>
    Public Property ParaFR() As JS_ParaFR = New JS_ParaFR
    Private Property OverDueCol As String = ""

    ''' <summary>
    ''' Returns True only when the procedure returns a non-Nothing table. Any exception is shown in
    ''' a message box and yields False. DataFR is left unchanged if the call throws.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt64Schd"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsReserve", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataFR = .ReturnDataTable
            End With

            If Not DataFR Is Nothing Then _Return = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return _Return
    End Function

    Private Property DataFR As New DataTable

    ''' <summary>
    ''' Every picker gets the same session and menu IDs, plus its own list and filter ID. The SO and
    ''' customer pickers also get an exclusion expression.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
        End With
        With AP_Store1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size pickers appear only when the setup enables them. Their values are
            ' still saved and sent either way.
            .Visible = JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With
        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        With AP_PeriodDate1
            .DataLoad()
            .Date1 = Now.Date
            ' The default period is today to tomorrow, which passes both BefPrint date checks.
            .Date2 = DateAdd(DateInterval.Day, +1, Now.Date)
        End With

        ' IniGrid clears and rebuilds the option items and sets this value to 3 again.
        optSO.Value = 3
        IniGrid()

        ' Handlers are attached here, after the pickers and grid are ready, so a button click
        ' cannot run before setup.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not BefPrint() Then Exit Sub
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not BefPrint() Then Exit Sub
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not BefPrint() Then Exit Sub
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        Select Case e.Column.Name
            Case "OrderID"
                ' Needs a double click on a data row. Group rows have negative handles and are
                ' skipped.
                If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
                    Dim oMenuAllow As New JS_MenuAllow
                    With oMenuAllow
                        .MenuID = "SO"
                        .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "OrderID"))
                    End With
                    AP_Menu.MenuMdi(oMenuAllow)

                End If
            ' A single click opens the date dialog. The start date is locked, and the end date is
            ' limited from today to the fixed upper bound.
            Case "DevDate"
                Dim oRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                Dim frm As New AP_frmDevDate
                With frm
                    .LtdDate1 = Now.Date
                    .LtdDate2 = #12/31/2030#
                    .DevDate1 = oRow("DevDate")
                    .DevDate2 = oRow("DevDate")
                    .Date1Enable = False
                    ' The row's DevDate is updated only when the dialog returns OK and SO_DevDate
                    ' reports success. The chosen date is passed for both date arguments.
                    If .ShowDialog = Windows.Forms.DialogResult.OK AndAlso _
                        SO_DevDate(oRow("SODRowID"), .DevDate2, .DevDate2) Then
                        oRow("DevDate") = .DevDate2
                    End If
                End With

        End Select
    End Sub
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        ' Skips header, group and filter rows, which have negative handles and no DataRow.
        If e.Column Is Nothing OrElse e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim oRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' A delivery date before today is painted red. Today's date is not.
                If DateDiff(DateInterval.Day, Now.Date, CDate(oRow("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            ' Under Option Compare Text this name match is case-insensitive. Every cell in the
            ' overdue column is painted, whatever its value.
            Case OverDueCol
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato

        End Select
    End Sub
End Class
