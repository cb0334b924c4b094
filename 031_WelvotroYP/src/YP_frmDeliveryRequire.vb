''' <summary>
''' Lets the user filter delivery requirement items, review them in a banded grid, edit and save
''' their ship dates and ship numbers, and print them. IniForm sets up the grid, the filter pickers
''' and their defaults on load. Loading, undo and edit all go through ItemLoad, which runs BefLoad
''' to copy the filter controls into YPV.ParaFR before YPV.ItemLoad fills YPV.ItemData. Binding that
''' table sets iStatus, and iStatusChanged uses iStatus to switch the grid between read-only and
''' editable. Saving runs BefSave, which also calls Duplicated, then YPV.ItemSave, and then reloads
''' the grid.
''' </summary>
Public Class YP_frmDeliveryRequire
    ''' <summary>
    ''' Created once per form and shared by every method: ItemData holds the grid rows and ParaFR
    ''' carries the filter and report parameters.
    ''' </summary>
    Private Property YPV As New YP_clsDeliveryRequire
#Region "Thuộc tính của biến"
#End Region

#Region "Các hàm và thủ tục"
    Private Sub IniForm()
        '------------------------------------------------------------------------------------------------------------------------
        'Khởi tạo giá trị ban đầu cho Biến và Control
        '------------------------------------------------------------------------------------------------------------------------
        '.............Khởi tạo giá trị ban đầu cho Control trên Form
        YPV.MenuID = MenuAllow.MenuID

        With dgcItem
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim Band As New Libs.JS_BandLayout
        With Band
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            ' These allowances only last until the first status change, because iStatusChanged
            ' turns both off.
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        ' Fills the editor already attached to the DevTruckID grid column with trucks that are not
        ' locked, rather than creating a new one.
        Dim slkDevTruck As Libs.JS_SearchX = TryCast(CType(dgbItem.Columns("DevTruckID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, Libs.JS_SearchX)
        Dim slkTruckList As New CL.CL_slkTruckList
        With slkTruckList
            .SearchX = slkDevTruck
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        With AP_Branch1
            .Listed.SessionID = YPV.ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        ' The object and truck pickers use Except to leave out locked entries, while the branch
        ' picker has no such filter.
        With AP_ObjectListed1
            .Listed.SessionID = YPV.ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_TruckList1
            .Listed.SessionID = YPV.ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLT"
            .Listed.FilterID = "CLT"
            .Listed.Except = "(IsLocked=0)"
        End With

        slkTransIV.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Dim slkTransList = New CL.AD_slkTransList
        With slkTransList
            .Search = slkTransIV
            ' The default "SI" set below is one of these allowed codes.
            .Where = " WHERE (TransID IN ('IE','IT','IX','IA','PT','SI','ME','OE','OT'))"
            .DataLoad()
        End With
        Me.slkTransIV.EditValue = "SI"
        cldDevDate.DateTime = Today()
        iStatus = Libs.eClosing.Readed
    End Sub

    ''' <summary>
    ''' Returns False, which stops the caller, if any picker fails DataSave or the transaction field
    ''' fails validation. OptionText joins the three pickers' selected texts into the report
    ''' heading.
    ''' </summary>
    Private Function BefLoad() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        If Me.AP_Branch1.DataSave = False Then Return False
        If Me.AP_ObjectListed1.DataSave = False Then Return False
        If Me.AP_TruckList1.DataSave = False Then Return False

        If Libs.JS_Funs.JS_ErrorValidate(Me.slkTransIV, "") Then Return False
        With YPV.ParaFR
            .Date1 = cldDevDate.DateTime
            .ObjectID = Me.AP_ObjectListed1.Text
            .EntryID = Me.AP_TruckList1.Text
            .TransID = Me.slkTransIV.Text
            .IsChecked = Me.chkClosed.Checked
            '-----In dong tieu de
            .OptionText = Me.AP_Branch1.TextSelected &
                         Me.AP_ObjectListed1.TextSelected &
                         Me.AP_TruckList1.TextSelected
        End With
        Return True
    End Function

    ''' <summary>
    ''' Old errors are cleared first, so only the current data can block the save. With today as day
    ''' D, a DevDate of D-1 gives DateDiff -1 and is flagged, while D gives 0 and passes. The column
    ''' is made visible so the flagged cell can be seen.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        For Each Row As DataRow In YPV.ItemData.Rows
            Row.ClearErrors()
            If DateDiff(DateInterval.Day, Today(), CType(Row("DevDate"), Date)) < 0 Then
                Row.SetColumnError("DevDate", "Ngày xuất hàng phải >= Hôm nay")
                dgbItem.Columns("DevDate").Visible = True
            End If
            If Row.HasErrors Then
                Row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        If YPV.ItemData.HasErrors Then Return False
        If Duplicated() Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Counts distinct (truck, ship) pairs and distinct ship numbers, using only rows whose ship
    ''' number is above zero. If ship 5 appears with trucks A and B, there are 2 pairs but 1 ship
    ''' number, so the method returns True. Repeated rows with the same truck and ship count only
    ''' once.
    ''' </summary>
    Private Function Duplicated() As Boolean
        Dim q = From row In YPV.ItemData
                Let DevTruckID = row.Field(Of String)("DevTruckID")
                Let DevShipNo = row.Field(Of String)("DevShipNo")
                Where DevShipNo > 0
                Group By DevTruckID, DevShipNo Into Grouped = Group
                Select DevTruckID, DevShipNo

        Dim Q2 = From row In YPV.ItemData
                 Let DevShipNo = row.Field(Of String)("DevShipNo")
                 Where DevShipNo > 0
                 Group By DevShipNo Into Grouped = Group
                 Select DevShipNo

        If q.Count > Q2.Count Then
            Libs.JS_Funs.JS_MsgBox("Có mã chuyến được gán 2 mã xe.", MsgBoxStyle.Exclamation, Libs.JS_MsgImage.Warning, Libs.JS_MsgButton.CancelOnly)
            Return True
        End If

        Return False
    End Function

    Private Sub ItemLoad()
        If Not BefLoad() Then Exit Sub
        ' Passes the ship number from the filter box and False as the flag, unlike the print
        ' handlers, which pass True.
        If YPV.ItemLoad(Me.nudDevShipNo.Value, False) = False Then Exit Sub
        '-----Hiển thị dữ liệu lên grid
        dgcItem.DataSource = YPV.ItemData
        ' The dock holding the filters auto-hides only when the load returned rows, so an empty
        ' result keeps the filters open.
        dgbItem.ExpandAllGroups()
        '-----Định dạng lưới
        If Me.dgbItem.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        End If
    End Sub

#End Region

#Region "Các thủ tục sự kiện"
    ''' <summary>
    ''' IniForm must run before the handlers are attached so the controls are configured first. Undo
    ''' is wired to the same ClickLoad handler as loading, so undo simply reloads from YPV.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        '-----------------------------------------------------------------------------------------------------------------------
        'Thủ tục Load của Form
        '-----------------------------------------------------------------------------------------------------------------------
        '.............Khởi tạo giá trị cho Control và Biến
        IniForm()

        '-----Hiển thị dữ liệu lên các control trên Form-----
        iStatus = Libs.eClosing.Load

        '-----------------------------------------------------------------------------------------------------------------------
        'Khai báo sự kiện khi click chuột
        '-----------------------------------------------------------------------------------------------------------------------
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickLoad
        ' On the print bar, ClickPrint reloads the grid, while ClickGrid prints the report with
        ' suffix 1.
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickPrint1

        AddHandler JS_ActionBar1.ClickEdit, AddressOf ClickEdit
        AddHandler JS_ActionBar1.ClickUndo, AddressOf ClickLoad
        AddHandler JS_ActionBar1.ClickSave, AddressOf ClickSave
        AddHandler JS_ActionBar1.ClickPrint, AddressOf ClickPrint2
        '-----Hàm hỗ trợ
        AddHandler JS_ActionBar1.StatusChanged, AddressOf iStatusChanged

    End Sub
    '---------------------Đọc dữ liệu-------------------
    Private Sub ClickLoad(sender As Object, e As EventArgs)
        ItemLoad()
    End Sub

    '---------------------In lệnh xuất hàng-----------------
    Private Sub ClickPrint1(sender As Object, e As EventArgs)
        ' Uses the ship number from the filter box and sets ReportID to the menu ID followed by
        ' "1".
        If Not BefLoad() Then Exit Sub
        If YPV.ItemLoad(Me.nudDevShipNo.Value, True) Then
            YPV.ParaFR.ReportID = YPV.MenuID & "1"
            FR.FR_MenuFR.ReportShow(YPV.ParaFR)
        End If
    End Sub

    Private Sub ClickPrint2(sender As Object, e As EventArgs)
        ' A negative handle means no data row is focused, for example a group row, so nothing is
        ' printed. Rows with no positive ship number are also skipped.
        If Me.dgbItem.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        '
        Dim iRow As DataRow = dgbItem.GetDataRow(Me.dgbItem.FocusedRowHandle)
        If iRow("DevShipNo") <= 0 Then
            Exit Sub
        End If
        '
        If YPV.ItemLoad(iRow("DevShipNo"), True) Then
            ' Report 2 covers only the focused row's ship number, not the filter's.
            YPV.ParaFR.ReportID = YPV.MenuID & "2"
            FR.FR_MenuFR.ReportShow(YPV.ParaFR)
        End If
    End Sub

    Private Sub ClickEdit(sender As Object, e As EventArgs)
        If BefLoad() = False Then Exit Sub
        ' Editing is allowed only after an earlier load returned rows. The data is reloaded first,
        ' then iStatus moves to InputEntry.
        If YPV.ItemData.Rows.Count > 0 Then
            ItemLoad()
            iStatus = Libs.eClosing.InputEntry
        Else
            JS_ActionBar1.MsgSet = "Anh/Chị chưa click: Đọc dữ liệu."
        End If
    End Sub
    '-------------------------Lưu-------------------------
    Private Sub ClickSave(sender As Object, e As EventArgs)
        '------------------------------------------------------------------
        'Xử lý trước khi Save
        '------------------------------------------------------------------
        If Not BefSave() Then Exit Sub
        '-----Lưu dữ liệu
        If YPV.ItemSave() = False Then Exit Sub
        ' Reloading after a save re-binds the grid to the saved data.
        ItemLoad()
    End Sub


#Region "Xử lý menu hỗ trợ"
    Private Sub iStatusChanged(sender As Object, e As EventArgs)
        ' The filter panel follows CanClose.
        Me.scrOption.Enabled = CanClose
        '-----
        With dgbItem
            ' Cells become editable only when the status is above Readed, such as InputEntry.
            .OptionsBehavior.ReadOnly = IIf(iStatus > Libs.eClosing.Readed, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = True
            ' Clears any user sorting on each status change, so rows return to their loaded order.
            .ClearSorting()
        End With
    End Sub
#End Region

#Region "Xử lý lưới trên FORM"
    Private Sub dgbItem_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbItem.DataSourceChanged
        ' Binding rows sets the status to Readed, and an empty result sets it to Load.
        iStatus = IIf(YPV.ItemData.Rows.Count > 0, Libs.eClosing.Readed, Libs.eClosing.Load)
    End Sub

    Private Sub dgbItem_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgbItem.ShowingEditor
        Dim iRow As DataRow = dgbItem.GetDataRow(Me.dgbItem.FocusedRowHandle)
        If iRow Is Nothing Then Exit Sub
        ' Rows that have progress (ProgrRS) or are closed (iClosed) cannot be edited, even in edit
        ' mode.
        If iRow("ProgrRS") > 0 OrElse iRow("iClosed") > 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub

        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "EntryID"
                With dgbItem.GetDataRow(e.RowHandle)
                    ' Only the EntryID cell of a closed row is painted dark gray, and open rows
                    ' keep the default look.
                    If .Item("iClosed") = 0 Then Exit Sub
                    e.Appearance.BackColor = Color.DarkGray
                    e.Appearance.BackColor2 = Color.DarkGray
                End With
        End Select
    End Sub

#End Region

#End Region

    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Acts only in edit status and only when a data row is focused.
        If iStatus <= Libs.eClosing.Readed Then Exit Sub
        Dim iRow As DataRow = dgbItem.GetDataRow(Me.dgbItem.FocusedRowHandle)
        If iRow Is Nothing Then Exit Sub
    End Sub
End Class
