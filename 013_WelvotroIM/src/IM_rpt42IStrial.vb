' Gathers report filters, runs one stored procedure and shows its result as a report form, a grid
' or a pivot. Me_Load sets up every filter picker and wires the print bar. Each print bar button
' calls Print with a mode of 1, 2 or 3. Print saves the pickers, copies their values into ParaFR,
' fills ReportData through RunSP and then picks the output. Me_Activated replays a drill-down
' request that a caller stored in ParaFR. The grid opens the clicked document on double-click and
' colours overdue rows.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class IM_rpt42IStrial
    ''' <summary>
    ''' Filled by RunSP on each run. Grid mode binds to it directly, so a later run replaces what
    ''' the grid shows.
    ''' </summary>
    Private Property ReportData As New DataTable
    ''' <summary>
    ''' Public so a caller can fill it before the form activates. SessionID is read here but never
    ''' assigned in this class. Print overwrites most of the other fields before each run.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Builds the banded grid from the layout stored under this menu's ID. It is called once from
    ''' Me_Load, after the period dates are loaded.
    ''' </summary>
    Private Sub IniGrid()
        '--------------------------------------------------------------------
        'Desc: Tạo cấu trúc Grid
        '--------------------------------------------------------------------
        Me.dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = Me.dgbGrid
            .Layout()
        End With
        ' Columns are created from the data only when the layout added none. For example, a count
        ' of 0 gives True, so a saved layout is never overridden by the data's columns.
        Me.dgbGrid.OptionsBehavior.AutoPopulateColumns = CBool(IIf(Me.dgbGrid.Columns.Count <= 0, True, False))
        Me.dgbGrid.OptionsBehavior.ReadOnly = True
    End Sub

    ''' <summary>
    ''' iReturn 2 shows the grid and 3 shows the pivot. Any other value, including 1 from
    ''' ClickPrint, opens the report form.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        '--------------------------------------------------------------------
        'Desc: Nhả giá trị để in
        '--------------------------------------------------------------------
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_TransIV1.DataSave() Then Exit Sub
        If Not AP_Object1.DataSave() Then Exit Sub
        If Not AP_RSListed1.DataSave() Then Exit Sub
        If Not AP_SOListed1.DataSave() Then Exit Sub
        If Not AP_POListed1.DataSave() Then Exit Sub
        If Not AP_MOListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_ColorListed1.DataSave() Then Exit Sub
        If Not AP_SizeListed1.DataSave() Then Exit Sub

        '*** Tham số in
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PRTypeID = AP_TransIV1.Text
            .ObjectID = AP_Object1.Text
            .EntryID = AP_RSListed1.Text
            .SOID = AP_SOListed1.Text
            .POID = AP_POListed1.Text
            .MOID = AP_MOListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            ' The option group's value becomes the procedure's @iRS parameter.
            .iFilter = optRS.Value
            .iData = 1
            ' The caption text joins the pickers in a different order from the saves above: MO
            ' comes before SO and PO.
            .OptionText = AP_Branch1.TextSelected & AP_TransIV1.TextSelected & AP_Object1.TextSelected & AP_RSListed1.TextSelected & AP_MOListed1.TextSelected & AP_SOListed1.TextSelected & AP_POListed1.TextSelected & AP_ItemListed1.TextSelected &
                        AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With
        ' On failure RunSP has already shown the error, so nothing is displayed here.
        If Not RunSP() Then Exit Sub

        '*** Thể hiện dữ liệu
        Select Case iReturn
            Case 2                  'Xem lưới
                Me.dgcGrid.DataSource = ReportData
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' The filter panel auto-hides only when rows came back, so it stays open after an
                ' empty result.
                If Me.dgbGrid.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3                  '*** Xem Pivot
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name with "_frm" swapped for "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Uses the same JS_OutputName that RunSP sends as @OutputName. For example, a
                    ' name X gives the table [zX_IM_tmp42IStrial2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp42IStrial2]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else               '*** Gọi Form báo cáo
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Runs the stored procedure on the shared JS_SVR object. It returns True when a table came
    ''' back, and a table with zero rows still counts. On an exception it shows a message and
    ''' returns False, and ReportData keeps whatever the previous run left.
    ''' </summary>
    Function RunSP() As Boolean
        Dim iResult As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt42IStrial"
                ' JS_SVR is shared, so parameters from an earlier command must be removed before
                ' these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)               '*** Mã Session
                .SqlParaAdd("@Date1", ParaFR.Date1)                     '*** Từ ngày
                .SqlParaAdd("@Date2", ParaFR.Date2)                     '*** Đến ngày
                .SqlParaAdd("@TransIV", ParaFR.PRTypeID)                     '*** Nghiệp vụ
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)                 '*** Đối tượng
                .SqlParaAdd("@RSID", ParaFR.EntryID)                        '*** Yêu cầu
                .SqlParaAdd("@SOID", ParaFR.SOID)                           '*** Đơn hàng 
                .SqlParaAdd("@POID", ParaFR.POID)                           '*** Đơn đặt hàng
                .SqlParaAdd("@MOID", ParaFR.MOID)                           '*** Lệnh sản xuất
                .SqlParaAdd("@ItemID", ParaFR.ItemID)                   '*** Vật tư
                .SqlParaAdd("@ColorID", ParaFR.ColorID)         '*** Màu
                .SqlParaAdd("@SizeID", ParaFR.SizeID)               '*** Size
                .SqlParaAdd("@iRS", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)                         'Lọc theo đơn vị
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)                         'Xuất chi tiết đối tượng
                .SqlParaAdd("@OutputName", JS_OutputName)                         'Tạo bảng tạm báo cáo
                ' Every value comes from ParaFR, so Print must fill ParaFR before calling this.
                Me.ReportData = .ReturnDataTable()
            End With
            If Not Me.ReportData Is Nothing Then iResult = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

        Return iResult
    End Function


    ''' <summary>
    ''' Activated fires each time the form regains focus. Clearing IsThrilldown before Print makes
    ''' the replay run only once. Only the dates, the request ID and the filter option are restored,
    ''' and the other pickers keep their current values.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        '--------------------------------------------------------------------
        'Desc: Gọi từ truy vấn dữ liệu
        '--------------------------------------------------------------------
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_RSListed1.Text = ParaFR.EntryID
        ' iFilter must fit in a Byte (0–255), or CByte throws.
        optRS.Value = CByte(ParaFR.iFilter)
        ParaFR.IsThrilldown = False
        ' iReturn picks the output mode in the same way as the print bar buttons.
        Print(CByte(ParaFR.iReturn))
    End Sub

    ''' <summary>
    ''' Every picker gets the same session and menu ID. ListID and FilterID choose its list and
    ''' filter table, and Except adds a fixed condition to that list.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*** Danh mục đơn vị
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        '*** Danh mục nghiệp vụ xuất kho
        With AP_TransIV1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"          '*** Bảng định hình
            .Listed.FilterID = "ADT"        '*** Bảng thuộc tính
            .Listed.Except = "(IsInventory=1)"
        End With

        '*** Nhập đối tượng
        With AP_Object1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"         'Chọn bảng định hình
            .Listed.FilterID = "CLO"     'Chọn bảng lọc
            .Listed.Except = "(IsLocked=0)"
        End With

        '*** Yêu cầu xuất kho
        With AP_RSListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "RS"
            .Listed.FilterID = "RS"
        End With

        '*** Đơn hàng
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With
        '*** Đơn đặt hàng
        With AP_POListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PO"           'Chọn bảng định hình
            .Listed.FilterID = "PO"       'Chọn bảng lọc
            .Listed.Except = "(IsParent=0)"
            ' The PO picker is hidden but is still saved, checked in ClickBef and passed to the
            ' procedure.
            .Visible = False
        End With

        '*** Lệnh sản xuất/đơn gia công
        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PR"           'Chọn bảng định hình
            .Listed.FilterID = "PR"       'Chọn bảng lọc
            .Listed.Except = ""
        End With

        '*** Mặt hàng
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        '*** Màu
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The color picker is shown only when the setup enables colors. It is still saved and
            ' passed to the procedure either way.
            .Visible = JS_SetupAP.IsColor
        End With
        '*** Size
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        '*** Nạp dữ liệu
        AP_PeriodDate1.DataLoad()
        IniGrid()

        '*** Gọi thanh công cụ in
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

#Region "Khai báo thanh công cụ in"
    ''' <summary>
    ''' Refuses the run when all seven listed pickers still hold "%". Each of them is flagged with
    ''' the alert message, and the sender's Tag is set to "Deny". The branch, color and size pickers
    ''' are not part of this check.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        '--------------------------------------------------------------------
        'Desc: Sự kiện trước khi in
        '--------------------------------------------------------------------
        '*** Xóa thông báo lỗi
        JS_ErrorPro.Clear()
        '*** Kiểm tra xem có dữ liệu nhập không
        If AP_TransIV1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso _
            AP_Object1.Text.Equals("%") AndAlso AP_SOListed1.Text.Equals("%") AndAlso _
            AP_RSListed1.Text.Equals("%") AndAlso AP_MOListed1.Text.Equals("%") AndAlso _
            AP_POListed1.Text.Equals("%") Then
            Dim sMsg As String = AP_ShowAlertPanel("ErrorPrt")
            AP_TransIV1.IsErrorValidate(sMsg)
            AP_ItemListed1.IsErrorValidate(sMsg)
            AP_Object1.IsErrorValidate(sMsg)
            AP_RSListed1.IsErrorValidate(sMsg)
            AP_SOListed1.IsErrorValidate(sMsg)
            AP_POListed1.IsErrorValidate(sMsg)
            AP_MOListed1.IsErrorValidate(sMsg)
            sender.Tag = "Deny"
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 falls to Print's Case Else and opens the report form.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        '--------------------------------------------------------------------
        'Desc: Sự kiện click in
        '--------------------------------------------------------------------
        '*** Nạp danh sách
        Print(1)
    End Sub

    ''' <summary>
    ''' Mode 2 binds ReportData to the grid on this form.
    ''' </summary>
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        '--------------------------------------------------------------------
        'Desc: Sự kiện Click xem trên lưới
        '--------------------------------------------------------------------
        '*** Nạp danh sách
        Print(2)
    End Sub

    ''' <summary>
    ''' Mode 3 opens the pivot over the named output table.
    ''' </summary>
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        '--------------------------------------------------------------------
        'Desc: Sự kiện Click xem trên Pivot
        '--------------------------------------------------------------------
        '*** Nạp danh sách
        Print(3)
    End Sub
#End Region

#Region "Khai báo thanh Grid"
    ''' <summary>
    ''' Opens a document on a double-click. A negative RowHandle is not a data row and is skipped.
    ''' The row's TransID becomes the menu ID and its DocumentID becomes the entry ID.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        '----------------------------------------------------------------------------------------------------
        ' Desc: Xem chứng từ
        '----------------------------------------------------------------------------------------------------
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim oMenu As New JS_MenuAllow
            With oMenu
                .MenuID = CStr(Me.dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))          '*** Nghiệp vụ
                .EntryID = CStr(Me.dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))      '*** Số chứng từ
            End With
            AP_Menu.MenuMdi(oMenu)
        End If
    End Sub
    ''' <summary>
    ''' Colours only the DevDate cell, and only on data rows with a column.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        '----------------------------------------------------------------------------------------------------
        ' Desc: Dành cho chuyển màu ngữ cảnh
        '----------------------------------------------------------------------------------------------------
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                With Me.dgbGrid.GetDataRow(e.RowHandle)
                    ' A progress of 99 or more counts as finished, so the cell is never coloured.
                    If .Item("ProgrRS") >= 99 Then Exit Sub                     'Hoàn thành
                    ' For example, a DevDate of yesterday gives a DateDiff of -1, so the cell
                    ' turns tomato. A DevDate of today gives 0 and stays uncoloured.
                    If DateDiff(DateInterval.Day, Today, CDate(.Item("DevDate"))) < 0 Then e.Appearance.BackColor = Color.Tomato : e.Appearance.BackColor2 = Color.Tomato
                End With
        End Select
    End Sub
#End Region
End Class
