' Maintains day-by-day hour entries for a department over a date range that must fall within one
' month. A master list sits on one tab, and the document tab shows a bound header above a detail
' grid with shift, time code, employee and Day columns. The List object holds the master binding
' source and the detail table, and every handler shares it. The form calls ListLoad and DetailLoad
' while browsing, ListAdd, ListCopy or ListEdit when entering, and DetailSave before ListSave when
' saving. The iStatus value steers the form: 0 for no rows, 1 for browsing, 2 after ListAdd or
' ListCopy, and 3 after Edit; StatusChanged then reapplies read-only and enabled states.
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class HT_frmTimeHori
    ''' <summary>
    ''' Data holder shared by every method here: ListBind feeds the list grid, the action bar and
    ''' all bound header controls, and DetailData feeds the detail grid.
    ''' </summary>
    Private Property List As New HT_clsTimeHori

#Region " Overrides and Shadows"
    ''' <summary>
    ''' The local named List is a grid layout object, not the form's data holder. It applies the
    ''' saved layout stored under the menu ID, then turns on checkbox row selection so several
    ''' records can be chosen for printing.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        '<---- Lưới link
        Dim List As New JS_GridLayout
        With List
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        Dim Soures As JS_GridView = dgvList
        With Soures
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Seeds the find bar with a default condition that PeriodID is Like the common current period.
    ''' FindLoad then loads the stored conditions for this menu, and Find runs the search.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim FindDefault As New JS_Find
        With FindDefault
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_PeriodID
        End With

        With JS_FindBar1
            .IsCustomImp = True
            .DockPanel = DockPanel1
            .FindDefaultAdd(FindDefault)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    Private Sub ComboLoad()
        '<----- Bộ phần
        Dim cmbDepartID As New CL.CL_slkDepartList
        With cmbDepartID
            .IsAllow = True
            .Search = slkDepartID
            .DataSet(JS_Common.JS_dtDepart.Copy)
        End With

        '<----- Đơn vị
        Dim cmbBranchID As New CL.AD_cmbBranchList
        ' Only branches with IsLocked=0 are offered.
        With cmbBranchID
            .MenuID = MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '<----- iApp
        Dim cmbiApp As New CL.AP_cmbSystemList
        With cmbiApp
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        '<----- iClosed
        Dim cmbiClosed As New CL.AP_cmbSystemList
        With cmbiClosed
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Every header control binds to the current record of List.ListBind, so moving the list
    ''' position repaints the header. The two dates bind to DateTime rather than Text.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub
    ''' <summary>
    ''' ListLoad reloads the master rows for the find bar's WHERE text. The same binding source is
    ''' then handed to both the grid and the action bar so they share one current position.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        '<---- Bind lên lưới
        dgcList.DataSource = List.ListBind

        '<---- Nhận dạng nút lệnh
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Does nothing until IsShowed is set, so the page selections made while the form starts up do
    ''' not load details.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    ''' <summary>
    ''' _Step 1 checks only the header: branch present, Date1 not after Date2, and both dates in one
    ''' month. Any other value also requires a department and a valid detail. For example, days 5 to
    ''' 20 of one month give a month DateDiff of 0 and pass. The 28th of one month to the 3rd of the
    ''' next gives 1 and fail, as does the same month a year apart, which gives 12.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()

        ' ListWrite runs before any check and also stamps iSave with the current status, so these
        ' steps happen even when validation fails.
        List.ListWrite()

        List.iSave = iStatus
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Then Return False
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Từ ngày phải <= Đến ngày."
                .Msg2 = "From date must be less than To date"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        If DateDiff(DateInterval.Month, cldDate1.DateTime, cldDate2.DateTime) <> 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Từ ngày - Đến ngày phải cùng 1 tháng."
                .Msg2 = "From date and To date must be the same month"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        If _Step = 1 Then Return True

        txtMemo2.Focus()
        If JS_Funs.JS_ErrorValidate(slkDepartID, "") Then Return False

        If Not IsCheckDetail() Then Return False

        Return True
    End Function
    ''' <summary>
    ''' Runs on every activation but acts only when an entry ID was passed in and no record is being
    ''' entered. It replaces the default find conditions with MRowID = EntryID and searches.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim DFind As New JS_Find
        With DFind
            .DataField = "MRowID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With

        '<---  Hiển thị node chứng từ
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(DFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing the entry ID makes the jump happen once, not on each later activation.
        MenuAllow.EntryID = ""
    End Sub

    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim List As New JS_GridLayout
        With List
            ' The "D" suffix keeps the detail grid's saved layout apart from the list grid's,
            ' which uses the bare menu ID.
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            .IsCopyRight = True
        End With

        '<---- Shift
        Dim slkShiftID As JS_SearchX = TryCast(dgvDetail.Columns("ShiftID").ColumnEdit, JS_SearchX)
        Dim sls As New CL.HT_slkShiftList
        With sls
            .SearchX = slkShiftID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '<---- TimeID
        Dim cmbTimeID As JS_ComboX = TryCast(dgvDetail.Columns("TimeID").ColumnEdit, JS_ComboX)
        Dim cml As New CL.AP_cmbSystemList
        With cml
            .ComboX = cmbTimeID
            .FilterID = "TimeID"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Returns False when the grid is empty or when any detail cell gets an error. Errors are
    ''' attached to DataRows, and hidden columns are made visible so the marks can be seen.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Ok As Boolean = True
        dgvDetail.ErrorReset()
        If Not dgvDetail.RowCount > 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        '<----- Kiểm tra trường bắt buộc nhập
        List.DetailData.AcceptChanges()
        For Each D As DataRow In List.DetailData.Rows
            ' An empty string or a DBNull cell is flagged here.
            If IsDBNull(D("ShiftID")) OrElse D("ShiftID").Equals("") Then
                D.SetColumnError("ShiftID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("ShiftID").Visible = True
            End If
            If IsDBNull(D("TimeID")) OrElse D("TimeID").Equals("") Then
                D.SetColumnError("TimeID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("TimeID").Visible = True
            End If

            ' Rows whose iShift is above 1 are leave shifts. For them TimeID "SP" is refused, and
            ' every column whose name contains "Day" must not exceed ShiftHour. For example, with
            ' ShiftHour 8, a Day12 value of 9 is flagged and 8 passes.
            If Not IsDBNull(D("iShift")) AndAlso D("iShift") > 1 Then '<---- Ca nghỉ
                If D("TimeID").Equals("SP") Then
                    D.SetColumnError("TimeID", "Ca nghỉ là chấm TG.")
                    dgvDetail.Columns("TimeID").Visible = True
                End If
                For Each col As DataColumn In List.DetailData.Columns
                    If col.ColumnName.Contains("Day") Then
                        If D(col) > D("ShiftHour") Then
                            D.SetColumnError(col, "Giờ công nghỉ không được > giờ ca: " & D("ShiftHour").ToString)
                        End If
                    End If
                Next
            End If

            ' The row-level message is set only when at least one cell error exists, so the
            ' table's HasErrors check below decides the result.
            If D.HasErrors Then D.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If List.DetailData.HasErrors Then Ok = False
        Return Ok
    End Function
    ''' <summary>
    ''' Only reacts while a record is being entered (iStatus above 1). When ShiftID changes, it
    ''' copies iShift and ShiftHour from the matching row of the shift search into the detail row,
    ''' and IsCheckDetail later relies on those two values.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub '<---- Nếu Click lên lưới thì ko lọc

        Dim R As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        If R Is Nothing Then Exit Sub

        Select Case e.Column.Name
            Case "ShiftID"
                Dim slkShiftID As JS_SearchX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)

                If slkShiftID Is Nothing Then Exit Sub

                Dim ID As String = Convert.ToString(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))

                Dim Dr As Object = slkShiftID.GetRowByKeyValue(ID)
                ' An unknown shift key leaves the earlier iShift and ShiftHour in place.
                If Dr Is Nothing Then Exit Sub

                With R
                    .Item("iShift") = Dr.Item("iShift")
                    .Item("ShiftHour") = Dr.Item("ShiftHour")
                End With

            Case Else
        End Select


    End Sub
    ''' <summary>
    ''' Day columns carry a two-digit day at positions 3-4 of their name, for example Day07. Editing
    ''' is cancelled outside the Date1 to Date2 day span: with days 5 to 20, Day03 is refused and
    ''' Day12 opens.
    ''' </summary>
    Private Sub dgvDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgvDetail.ShowingEditor
        If dgvDetail.FocusedColumn.Name.StartsWith("Day") Then
            Dim iDay1 As Byte = DatePart(DateInterval.Day, cldDate1.DateTime)
            Dim iDay2 As Byte = DatePart(DateInterval.Day, cldDate2.DateTime)
            Dim iDayC As Byte = dgvDetail.FocusedColumn.Name.Substring(3, 2)
            If iDayC < iDay1 OrElse iDayC > iDay2 Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shades a Day cell dark gray when the date HT_ColDay returns for that column and Date1 has
    ''' weekday 1. That is Sunday under DatePart's default first day of the week.
    ''' </summary>
    Private Sub dgvDetail_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvDetail.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If Not e.Column.Name.StartsWith("Day") Then Exit Sub

        Dim dayC As DateTime = HT_Libs.HT_ColDay(e.Column.Name, cldDate1.DateTime)

        If DatePart(DateInterval.Weekday, dayC) = 1 Then
            e.Appearance.BackColor = Color.DarkGray
            e.Appearance.BackColor2 = Color.DarkGray
        End If
    End Sub

#End Region

#Region " Me "
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        '<----- Kích hoạt tọa độ
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every page of each tab control once, from last to first, so each page has been shown
    ''' and index 0 ends up selected on all three. Each selection raises tabList's page-changed
    ''' handler.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For ipage As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = ipage

            '<--- Common
            For ip As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = ip
            Next

            For ip As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = ip
            Next

        Next
    End Sub
    ''' <summary>
    ''' The setup order here is grid layouts, then combos, then the find bar, which runs the first
    ''' search, and then the bindings.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID

        GridList()
        GridDetail()

        ComboLoad()

        FindBarLoad()

        DataBind()

        ' Zero width takes the key box out of view but keeps it bound, so its TextChanged still
        ' fires when the current record's MRowID changes.
        txtMRowID.Width = 0
    End Sub
#End Region

#Region " Shared "
    ''' <summary>
    ''' Reloads the detail on record change only while browsing with the document page in front. The
    ''' page-changed handler covers the case of switching to that page later.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        DetailLoad()
    End Sub
#End Region

#Region " tabList "
    ''' <summary>
    ''' On the list page, the grid's filter applies only while browsing. On the document page it is
    ''' switched off, and details reload only when no entry is in progress, so rows being typed are
    ''' not replaced.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False

                If iStatus > 1 Then Exit Sub  '<--- kiểm tra và không để vòng lặp
                DetailLoad()
        End Select
    End Sub
#End Region

#Region " dgvList "
    ''' <summary>
    ''' Any new data source resets the status: 1 if the list has rows, otherwise 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

#End Region

#Region " JS_FindBar1 "
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region " Shared "
    ''' <summary>
    ''' The branch follows the selected department's BranchID column, or "" if it has none. While
    ''' entering, the branch combo can be edited only when no department is chosen.
    ''' </summary>
    Private Sub slkDepartID_TextChanged(sender As Object, e As EventArgs) Handles slkDepartID.TextChanged
        '<----- Đơn vị theo Bộ phận
        cmbBranchID.Text = slkDepartID.GetColumnValue("BranchID", "")

        If iStatus <= 1 Then Exit Sub
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub
    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        If iStatus <= 1 Then Exit Sub
        cmbBranchID.Enabled = slkDepartID.Text.Equals("")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")

    End Sub
#End Region

#Region " flpTasks "

    ''' <summary>
    ''' Acts only while browsing. "Task" opens the task panel for the current MRowID. Any other
    ''' button opens the entry panel, and when the list page shows more than one checked row,
    ''' ListPrt builds a session from their MRowIDs; otherwise the session is "" and the current
    ''' MRowID is used.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If Not iStatus = 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim tasks As New AP_clsTasks
                With tasks
                    .IsRef = False
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = ""
                End With
                AP_ShowTaskPanel(tasks)
            Case Else
                Dim FrParams As New JS_ParaFR
                With FrParams
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.SelectedRowsCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(FrParams, tabList)
        End Select
    End Sub

#End Region

#Region " Import from Excel "
    ''' <summary>
    ''' The import dialog gets a clone of the menu rights, and the search is rerun only when it
    ''' returns OK.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                Dim frm2 As New HT_frmImport
                With frm2
                    .MenuAllow = MenuAllow.Clone
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then JS_FindBar1.Find()
                End With
        End Select
    End Sub
#End Region

#Region " flp Tools "
    ''' <summary>
    ''' Toggles the tools popup. Its four buttons are enabled only while a record is being added or
    ''' edited (iStatus above 1).
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    btnExcel.Enabled = iStatus > 1
                    btnGet.Enabled = iStatus > 1
                    btnSet.Enabled = iStatus > 1
                    btnSelect.Enabled = iStatus > 1
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Needs only the header checks. Outer-click closing is turned off while the wait form is up
    ''' and restored at the end, and the detail grid is rebound to the table Detail_Get refreshed.
    ''' </summary>
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False '<----- Tạm thời
        JS_Funs.JS_WaitFormShow()

        List.Detail_Get()
        dgcDetail.DataSource = List.DetailData

        JS_Funs.JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Validates the detail, then saves it under a fresh session ID. Detail_Set runs and the grid
    ''' is rebound only when DetailSave returns True.
    ''' </summary>
    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        If Not IsCheckDetail() Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False '<----- Tạm thời
        JS_Funs.JS_WaitFormShow()

        With List
            .SessionID = JS_Funs.JS_NewID
            If .DetailSave Then
                .Detail_Set()
                dgcDetail.DataSource = .DetailData
            End If
        End With

        JS_Funs.JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Opens an employee picker limited to the current branch and department. Each employee picked
    ''' on OK is appended as a new detail row from DetailNew carrying EmpRowID, EmpID and EmpName;
    ''' other columns are left as DetailNew sets them.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If Not BefSave(1) Then Exit Sub

        '<----- Hiển thị phiếu (form động)
        flpTools.Options.CloseOnOuterClick = False '<----- Tạm thời
        Dim frm As New HR.HR_frmEmpMulti
        With frm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = slkDepartID.Text
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For l As Integer = 0 To .Listed.Count - 1
                    Dim R As DataRow = List.DetailNew()
                    R("EmpRowID") = .Listed(l).EmpRowID
                    R("EmpID") = .Listed(l).EmpID
                    R("EmpName") = .Listed(l).EmpName
                Next
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' The import dialog is pointed at a workbook named after the menu ID plus ".xlsx". The detail
    ''' is reloaded only on OK, but the popup is hidden either way.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub

        '<----- Hiển thị phiếu (form động)
        flpTools.Options.CloseOnOuterClick = False '<----- Tạm thời
        Dim frm As New AP_ImportExcel With {
            .Excel = MenuAllow.MenuID & ".xlsx"
        }
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            JS_Funs.JS_WaitFormShow()

            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData

            JS_Funs.JS_WaitFormClose()
        End If
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

#Region " JS_ActionBar1 "
    ''' <summary>
    ''' Shared step before delete, edit and save. It brings the document page forward and fills the
    ''' action bar's Info with the status, menu, MRowID, branch and Date1 as the document date
    ''' before ActionBarGet.
    ''' </summary>
    Private Sub SetActionBar()
        '<----- Nhận lưới
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True

            With .Info
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .DocumentDate = cldDate1.DateTime
            End With

            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' The list filter is switched off before ListAdd, and status 2 marks the new record as unsaved
    ''' for Undo and Save.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        '<----- Add new
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc

        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' A sender tagged "Deny" stops the delete. After a successful ListDel the row leaves the
    ''' binding and the status is recounted. For example, deleting position 4 of 5 rows leaves 4, so
    ''' PositionOld 4 is past the end and MoveLast lands on 3; deleting position 1 stays at 1, which
    ''' now holds the next record.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        '<----- Kiểm tra ko hợp lệ
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' With no rows left, the detail is reloaded here directly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Runs the full validation, then saves the detail under a new session ID before the header.
    ''' Any failing step, including DetailErrors, exits with the status unchanged. Only a successful
    ''' ListSave commits, rereads, returns to browsing and reloads the detail.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With List
            .SessionID = JS_Funs.JS_NewID()
            If Not .DetailSave Then Exit Sub

            If .DetailErrors Then Exit Sub

            If .ListSave Then
                .ListData.AcceptChanges()
                .ListRead()
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Status 2 drops the unsaved row at the current position and recounts. Status 3 restores the
    ''' original values with RejectChanges, and ListEdit runs. The detail is reloaded in every case.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()

                iStatus = 1
        End Select

        DetailLoad()
    End Sub
    ''' <summary>
    ''' The list grid and find bar are enabled, and detail sorting allowed, only when CanClose is
    ''' True. The detail stays read-only unless iStatus is above 1, and its filter and sort are
    ''' cleared on each status change.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        '<----- Xóa báo lỗi
        JS_Common.JS_ErrorPro.Clear()

        '<---- Ẩn flpTools
        flpTools.HidePopup()


        '<----- Tình trạng nút lệnh
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgvDetail
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2
                slkDepartID.Focus()
            Case 3
                ' Editing an existing record locks the branch.
                cmbBranchID.Enabled = False
                txtMemo1.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Copy works only while browsing with Add allowed. It switches to the document page and sets
    ''' status 2 before ListCopy, so the copy is treated like a new record, and Ctrl+N reaches it
    ''' through the shortcut handler.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If Not iStatus = 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        '<----- Thêm mới
        iStatus = 2

        List.ListCopy()
    End Sub
#End Region

End Class
