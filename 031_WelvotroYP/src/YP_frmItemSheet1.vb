' Maintains item-sheet documents: a header list, plus detail rows of employee, unit and lookup
' codes for each document. The first three characters of the menu ID pick which process variant
' the form shows. YP_clsItemSheet (List) owns the data. The find bar's where clause loads the
' headers into List.ListBind, which drives the list grid, the bound header controls and the action
' bar, and each change of the bound key reloads the details through the hidden txtMRowID box.
' iStatus holds the mode as set here (0 no rows, 1 viewing, 2 adding, 3 editing), and handlers
' that change data return early when it is 1 or less. A lock date from YP_clsSetup flags save,
' edit and delete requests on older work dates as denied.
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms.Form
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.HR
Imports Welvotro.AP
Imports Welvotro.CL

Public Class YP_frmItemSheet1
    Inherits JS_Form
#Region " Khai bao cac bien dung chung o muc Form "
    ''' <summary>
    ''' Holds the header list, its binding source and the detail table of the open document; the
    ''' handlers below read and write the data through it.
    ''' </summary>
    Private Property List As New YP_clsItemSheet
    ''' <summary>
    ''' Filled by IniForm; its LockedDate is the cut-off that ClickBef compares against the work
    ''' date.
    ''' </summary>
    Private Property Setup As New YP_clsSetup

#End Region

#Region " Cac ham co ban trong Forms "
    ''' <summary>
    ''' Sets up the header list grid and the department lookup in the header. IsCustomSelection
    ''' gives the list rows check boxes, whose CheckSelection the print handler reads to print
    ''' several documents at once.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim clsLayout As New JS_GridLayout
        With clsLayout
            .GridID = "YPO"
            .GridView = dgvList
            .Layout()
        End With

        dgvList.IsCustomSelection = True

        Dim clsslkDepart As New CL_slkDepartList
        With clsslkDepart
            .IsAllow = True
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy)
        End With

        ' Turned off so wheel scrolling over the field does not step through departments.
        slkDepartID.Properties.AllowMouseWheel = False
    End Sub

    ''' <summary>
    ''' Prepares the find panel with a default condition matching CreatorID against the login ID
    ''' with Like, loads the saved YPO find settings, then runs the search once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim clsFindDef As New JS_Find
        With clsFindDef
            .DataField = "CreatorID"
            .DataFunc = "Like"
            .DataValue = JS_LoginID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(clsFindDef)
            .FindLoad("YPO")
            .Find()
        End With

        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Must run after GridDetail, because it hides columns created by the YPOD band layout, and
    ''' after Me_Load has set TransID. A TransID not listed in the first Select keeps the caption
    ''' unchanged; YPS, YPE and unlisted IDs hide nothing in the second Select.
    ''' </summary>
    Private Sub IniForm()
        Setup.DataGet()

        'Thay tieu de bang thanh gia cong
        Select Case List.TransID
            Case "YPY"
                grbList.Text &= ": SỢI"
            Case "YPW"
                grbList.Text &= ": DỆT"
            Case "YPC"
                grbList.Text &= ": TRÁNG"
            Case "YPF"
                grbList.Text &= ": IN FLEXO"
            Case "YPM"
                grbList.Text &= ": IN MÀNG"
            Case "YPS"
                grbList.Text &= ": Hàng cắt và Lộn"
            Case "YPE"
                grbList.Text &= ": HOÀN TẤT"
            Case "YPR"
                grbList.Text &= ": TẠO HẠT"
        End Select

        'Ẩn các cột thông tin không đang lưu chi tiết (mức trung gian)
        Select Case List.TransID
            Case "YPY", "YPC", "YPF", "YPM"
                With dgbDetail
                    .Columns("ModelID").Visible = False
                    .Columns("ModelName1").Visible = False
                    .Columns("MachineID").Visible = False
                    .Columns("MachineName1").Visible = False
                    .Columns("ItemID").Visible = False
                    .Columns("ItemName1").Visible = False
                    .Columns("PrevProdID").Visible = False
                End With
            Case "YPW"
                With dgbDetail
                    .Columns("ProdLineID").Visible = False
                    .Columns("ProdLineName1").Visible = False
                    .Columns("SeriesID").Visible = False
                    .Columns("SeriesName1").Visible = False
                End With
            Case "YPR"
                With dgbDetail
                    .Columns("ProdLineID").Visible = False
                    .Columns("ProdLineName1").Visible = False
                    .Columns("MachineID").Visible = False
                    .Columns("MachineName1").Visible = False
                    .Columns("SeriesID").Visible = False
                    .Columns("SeriesName1").Visible = False
                    .Columns("PrevProdID").Visible = False
                End With
            Case Else
        End Select

        'Ẩn đi các cột định mức cấp 0
        'Riêng phần hoàn tất chỉ ẩn PrevProdID
        Select Case List.TransID
            ' Every process except YPE hides the six T/L columns; YPE keeps them and hides only
            ' PrevProdID.
            Case "YPE"
                dgbDetail.Columns("PrevProdID").Visible = False
            Case Else
                With dgbDetail
                    .Columns("T02").Visible = False
                    .Columns("T01").Visible = False
                    .Columns("T21").Visible = False
                    .Columns("T24").Visible = False
                    .Columns("L01").Visible = False
                    .Columns("L04").Visible = False
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Binds the header controls to List.ListBind, so moving its position shows another document
    ''' and typing changes the current row. txtMRowID carries the document key; its TextChanged is
    ''' how position changes reach the detail grid.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add("Text", List.ListBind, "MRowID", True)
        slkDepartID.DataBindings.Add("Text", List.ListBind, "DepartID", True)
        optShift.DataBindings.Add("EditValue", List.ListBind, "ShiftSub", True)
        cldWorkDate.DataBindings.Add("DateTime", List.ListBind, "WorkDate", True)
        txtMemo1.DataBindings.Add("Text", List.ListBind, "Memo1", True)
        txtMemo2.DataBindings.Add("Text", List.ListBind, "Memo2", True)

    End Sub

    ''' <summary>
    ''' Grid and action bar share List.ListBind, so navigating in either moves the same current row;
    ''' rebinding the grid raises DataSourceChanged, which resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        'Load du lieu
        List.ListLoad(where)
        'Bind du lieu
        dgcList.DataSource = List.ListBind
        'Xac dinh muc de dieu khien
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' bStep 1 checks only the header and is used before adding detail rows or importing from
    ''' Excel; bStep 0 also checks the detail rows and Memo1, as needed before a save. Returns False
    ''' at the first failure, with the error shown on that control.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        List.ListWrite()
        ' List is given the current mode through iSave before any check runs.
        List.iSave = iStatus

        If JS_ErrorValidate(slkDepartID, "") = True Then Return False
        ' Only the four shift codes 1N1, 1N2, 2D1 and 2D2 pass; an empty shift becomes "" through
        ' CStr and fails, as does any other code.
        If Not {"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue)) Then
            JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If

        If bStep = 1 Then Return True

        If IsCheckDetail() = False Then Return False

        If JS_ErrorValidate(txtMemo1, "") = True Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns while IsShowed is False; otherwise asks List to reload DetailData and rebinds the
    ''' detail grid to that table. isTemp is passed through unchanged.
    ''' </summary>
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        If IsShowed = False Then Return

        List.DetailLoad(isTemp)
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' Applies the saved YPOD band layout, enables in-place editing with row adding, deleting and
    ''' cell multi-selection, and attaches a data source to each lookup editor in the detail
    ''' columns. CellValueChanged resolves codes to names through these same editors, so they must
    ''' be wired first.
    ''' </summary>
    Private Sub GridDetail()
        Dim clsLayout As New JS_BandLayout
        With clsLayout
            .GridID = "YPOD"
            .BandGrid = dgbDetail
            .Layout()
        End With

        Dim dgv As BandedGridView = dgbDetail
        With dgv
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With

        'Các thông tin tổng hợp
        Dim cls00Item0 = TryCast(dgbDetail.Columns("Emp01ID").ColumnEdit, JS_SearchX)
        Dim clsslkEmp = New HR_slkEmp2List
        With clsslkEmp
            .SearchX = cls00Item0
            ' Only unlocked employees are offered; ShowingEditor further narrows the list to the
            ' header department each time the editor opens.
            .Where = " WHERE (IsLocked=0)"
            .DataSet(JS_dtEmp2)
        End With
        cls00Item0.AllowMouseWheel = False

        cls00Item0 = TryCast(dgbDetail.Columns("ModelID").ColumnEdit, JS_SearchX)
        Dim clsModel = New EM_slkModel
        With clsModel
            .SearchX = cls00Item0
            .Where = " WHERE (M.IsLocked=0)"
            .DataLoad()
        End With

        cls00Item0 = TryCast(dgbDetail.Columns("ProdLineID").ColumnEdit, JS_SearchX)
        Dim clsProdLine = New EM_slkProdLine
        With clsProdLine
            .SearchX = cls00Item0
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        cls00Item0 = TryCast(dgbDetail.Columns("MachineID").ColumnEdit, JS_SearchX)
        Dim clsMachine = New EM_slkMachine
        With clsMachine
            .SearchX = cls00Item0
            ' Machines must be unlocked and have IsCap set to 1.
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        cls00Item0 = TryCast(dgbDetail.Columns("SeriesID").ColumnEdit, JS_SearchX)
        Dim clsItemSeries = New CL_slkItemSeries
        With clsItemSeries
            .SearchX = cls00Item0
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim clsslkItem = New CL_slkItemList
        cls00Item0 = TryCast(dgbDetail.Columns("ItemID").ColumnEdit, JS_SearchX)
        With clsslkItem
            .SearchX = cls00Item0
            ' Only items whose iItem is 0, 7, 8 or 9 are listed; e.g. an item with iItem 3 is
            ' filtered out before the table is handed to the lookup.
            .DataSet(JS_Linq2Table((From row In JS_dtItem
                                       Where {0, 7, 8, 9}.Contains(CInt(row.Field(Of Byte)("iItem")))
                                       Select row), JS_dtItem))
        End With

        Dim cls00Item3 = TryCast(dgbDetail.Columns("StepID").ColumnEdit, JS_SearchX)
        Dim clsPMStep = New CL_slkPMStep
        With clsPMStep
            .SearchX = cls00Item3
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Unit combo for SalaUMID; CellValueChanged also fills this column from the series, item
        ' or step picked.
        Dim cmbUM As JS_ComboX = TryCast(dgbDetail.Columns("SalaUMID").ColumnEdit, JS_ComboX)
        Dim clsItemUM As New CL_cmbItemUM
        With clsItemUM
            .ComboX = cmbUM
            .DataSet(JS_dtUnit.Copy)
        End With

    End Sub


    ''' <summary>
    ''' Validates the detail rows before a full save. Rows with no employee and SalaQty 0 count as
    ''' blank and are skipped, so the trailing empty row added by DetailNew does not block saving.
    ''' Any other row needs both Emp01ID and SalaUMID; a missing one gets a column error, and its
    ''' column is made visible in case the layout hid it.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim bCheck As Boolean

        bCheck = True
        dgbDetail.ErrorReset()

        List.DetailData.AcceptChanges()
        'Kiem tra neu co chi tiet hang hoa
        If dgbDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết mặt hàng."
                .Msg2 = "Please input detail"
            End With

            JS_ActionBar1.Msg = JS_Common.JS_Msg
            tabDetail.SelectedTabPage = page1

            Return False
        End If

        For Each dr As DataRow In List.DetailData.Rows
            dr.ClearErrors()

            ' Example: Emp01ID "" with SalaQty 0 is skipped; Emp01ID "" with SalaQty 5 gets an
            ' Emp01ID error.
            If dr("Emp01ID").Equals("") AndAlso dr("SalaQty") = 0 Then
                Continue For
            Else
                If dr("Emp01ID").Equals("") Then
                    dr.SetColumnError("Emp01ID", "Ô (cell) này bắt buộc nhập")
                    dgbDetail.Columns("Emp01ID").Visible = True
                End If
                If dr("SalaUMID").Equals("") Then
                    dr.SetColumnError("SalaUMID", "Ô (cell) này bắt buộc nhập")
                    dgbDetail.Columns("SalaUMID").Visible = True
                End If
            End If
            ' The row message marks the row as a whole in addition to its cell errors; the table's
            ' HasErrors below then decides the result.
            If dr.HasErrors Then dr.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If List.DetailData.HasErrors Then bCheck = False

        Return bCheck
    End Function

    ''' <summary>
    ''' Appends a blank detail row while adding or editing. A row is added only when the grid is
    ''' empty, or when the focused row is the last one and already has an employee. Example: with
    ''' three rows, focus on the third row with Emp01ID filled adds a fourth, while focus on the
    ''' first row adds nothing.
    ''' </summary>
    Private Sub DetailNew()
        'Kiem tra du lieu nhap khong hop le thi Exit
        If iStatus <= 1 Then Exit Sub
        If List.DetailData Is Nothing Then Exit Sub

        List.DetailData.AcceptChanges()
        If dgbDetail.RowCount <= 0 Then
        Else
            If dgbDetail.FocusedRowHandle < dgbDetail.RowCount - 1 Then Exit Sub
            If dgbDetail.GetRowCellValue(dgbDetail.FocusedRowHandle, "Emp01ID").Equals("") Then Exit Sub
        End If

        List.DetailNew()
    End Sub

    ''' <summary>
    ''' The header is checked first with BefSave(1), so clicking the detail grid cannot start new
    ''' rows before a department and shift are chosen.
    ''' </summary>
    Private Sub dgbDetail_Click(sender As Object, e As EventArgs) Handles dgbDetail.Click
        If iStatus <= 1 Then Exit Sub
        If BefSave(1) = False Then Exit Sub
        DetailNew()
    End Sub

    Private Sub dgcItem_SetAddRow() Handles dgcDetail.SetAddRow
        DetailNew()
    End Sub

    ''' <summary>
    ''' Resolves a changed lookup code in a detail row to its display names through the column's own
    ''' lookup editor; only the seven listed code columns are handled. Picking a series, item or
    ''' step also copies that record's unit into SalaUMID (items use UMID1, the others UMID) and
    ''' calls DetailNew, so a new blank row may appear at the end.
    ''' </summary>
    Private Sub dgbDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgbDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub

        Dim rowDetail As DataRow = dgbDetail.GetDataRow(e.RowHandle)
        If rowDetail Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "ModelID", "ProdLineID", "MachineID", "SeriesID", "ItemID", "Emp01ID", "StepID"
            Case Else
                Exit Sub
        End Select

        Dim txt As JS_SearchX
        txt = TryCast(dgbDetail.Columns(e.Column.Name).ColumnEdit, JS_SearchX)
        If txt Is Nothing Then Exit Sub

        Dim sValue As String
        sValue = dgbDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
        Dim rowFind = txt.GetRowByKeyValue(sValue)
        ' A key not found in the lookup leaves the name columns as they were, except the employee
        ' columns, which are cleared.
        If rowFind Is Nothing AndAlso e.Column.Name <> "Emp01ID" Then Exit Sub
        Select Case e.Column.Name
            Case "Emp01ID"
                If rowFind Is Nothing Then
                    rowDetail("EmpRow01ID") = ""
                    rowDetail("EmpName") = ""
                Else
                    rowDetail("EmpRow01ID") = rowFind.Item("EmpRowID")
                    rowDetail("EmpName") = rowFind.Item("EmpName")
                End If
            Case "ModelID"
                rowDetail("ModelName1") = rowFind.Item("ModelName1")

            Case "ProdLineID"
                rowDetail("ProdLineName1") = rowFind.Item("ProdLineName1")

            Case "MachineID"
                rowDetail("MachineName1") = rowFind.Item("MachineName1")

            Case "SeriesID"
                rowDetail("SeriesName1") = rowFind.Item("SeriesName1")
                rowDetail("SalaUMID") = rowFind.Item("UMID")

                DetailNew()
            Case "ItemID"
                rowDetail("ItemName1") = rowFind.Item("ItemName1")
                rowDetail("SalaUMID") = rowFind.Item("UMID1")

                DetailNew()

            Case "StepID"
                rowDetail("StepName1") = rowFind.Item("StepName1")
                rowDetail("SalaUMID") = rowFind.Item("UMID")

                DetailNew()
        End Select

    End Sub

    ''' <summary>
    ''' Before an editor opens, the machine and employee lookups are filtered to the department
    ''' chosen in the header (machines by DepartID, employees by DepartID3). The filter is set again
    ''' each time, so a changed header department takes effect on the next edit.
    ''' </summary>
    Private Sub dgbDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dgbDetail.ShowingEditor
        If iStatus <= 1 Then Exit Sub

        With dgbDetail
            Select Case .FocusedColumn.Name
                Case "MachineID"
                    Dim cls00Item1 = TryCast(dgbDetail.Columns(.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                    cls00Item1.Filter = New InOperator("DepartID", New String() {slkDepartID.Text})

                Case "Emp01ID"
                    Dim cls00Item2 = TryCast(dgbDetail.Columns(.FocusedColumn.Name).ColumnEdit, JS_SearchX)
                    cls00Item2.Filter = New InOperator("DepartID3", New String() {slkDepartID.Text})

                Case Else
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Blanks RowID on the copied row so it does not carry the key of the row it came from.
    ''' </summary>
    Private Sub dgbDetail_RowCopied(sender As Object, e As EventArgs) Handles dgbDetail.RowCopied
        Dim dr As DataRow = TryCast(sender, DataRow)
        With dr
            .Item("RowID") = ""
            .EndEdit()
        End With
    End Sub

#End Region
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Selects every page of the list, common and detail tab controls from last to first, so each
    ''' page has been shown once and each control ends on its first page; passing through pageDoc
    ''' also raises tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For i As Int32 = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For c As Int32 = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = c
            Next

            For d As Int32 = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = d
            Next
        Next

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' F8 moves focus to the detail grid.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                dgcDetail.SetFocus()
        End Select
    End Sub

    ''' <summary>
    ''' Setup order matters. TransID is the first three characters of the menu ID (a menu ID
    ''' starting YPW gives YPW) and is read by IniForm, GridDetail creates the columns that IniForm
    ''' hides, and DataBind comes after the grids and the find bar are set up.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        List.TransID = List.MenuID.Substring(0, 3)

        GridList()
        GridDetail()
        IniForm()
        FindBarLoad()
        DataBind()
        ' Width 0 hides the key box while keeping it bound, so its TextChanged still fires when
        ' the current document changes.
        txtMRowID.Width = 0

        ' ClickBef is attached to the before-save, before-edit and before-delete events, so the
        ' lock-date check runs ahead of each of them.
        AddHandler JS_ActionBar1.ClickSaveBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickEditBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickDelBef, AddressOf ClickBef

        JS_ActionBar1.MenuItemAdd("btnAdd",
                                  "mnuCopy",
                                  "Sao chép (Ctrl+N)",
                                  "Copy",
                                  My.Resources.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Reloads the details when the bound key changes, but not while adding or editing, so rows
    ''' being typed are not replaced, and only while the document page is showing.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad(False)
    End Sub

    ''' <summary>
    ''' On the list page the grid's filter is active only when not adding or editing; on the
    ''' document page it is switched off, and the details are reloaded when viewing.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)

            Case Else
                Exit Sub
        End Select
    End Sub

#Region "Su kien cua Listform"
    ''' <summary>
    ''' Sets iStatus to 1 when the list has rows and 0 when it is empty; e.g. a search that finds
    ''' nothing leaves status 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' The Task button works only while viewing a document (iStatus 1); the document key is passed
    ''' as both MRowID and EntryID.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        With e
            Select Case .Button.Properties.Tag
                Case "Task"
                    If iStatus <> 1 Then Exit Sub

                    Dim clsTasks As New AP_clsTasks
                    With clsTasks
                        .MenuID = MenuAllow.MenuID
                        .MRowID = txtMRowID.Text
                        .EntryID = txtMRowID.Text
                    End With
                    AP_ShowTaskPanel(clsTasks)
            End Select
        End With
    End Sub
#End Region

#Region "Su kien cua DetailForm"
    ''' <summary>
    ''' DateDiff counts days from LockedDate to WorkDate; 0 or less means the work date is on or
    ''' before the lock date. Example: lock date the 10th and work date the 10th gives 0 and is
    ''' denied, while a work date of the 11th gives 1 and passes. ClickDel and ClickEdit test the
    ''' Deny tag on the sender before acting.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
        End If
    End Sub

    ''' <summary>
    ''' Turns off the list filter and enters adding mode before List.ListAdd, then reloads the
    ''' details for the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2

        List.ListAdd()
        DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
    End Sub

    ''' <summary>
    ''' After List.ListDel succeeds, the row is also removed from the binding and committed locally.
    ''' Position stays at the old index or moves to the last row: deleting index 4 of 5 rows leaves
    ''' 4, 4 is not below 4, so MoveLast selects index 3. An empty list brings no position change,
    ''' so DetailLoad is called directly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub 'Neu Sender.Tag = "Deny" thi khong xu ly nua
        If List.ListDel() = False Then Exit Sub 'Neu ko xoa duoc thi khong xu ly nua

        'thuc hien viec xoa tren danh sach
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()

        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))

        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If

        If iStatus = 0 Then DetailLoad(False)
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then DetailLoad(False)
    End Sub

    ''' <summary>
    ''' Enters editing mode (3) after List.ListEdit, unless ClickBef marked the request as denied.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub 'Neu Sender.Tag = "Deny" thi khong xu ly nua
        List.ListEdit()

        iStatus = 3
    End Sub

    ''' <summary>
    ''' Writes the documents to print under a fresh session ID: the rows ticked in the list grid, or
    ''' the current document when none are ticked. Entries for this session and menu are removed
    ''' first, and List.ListPrint runs only if the selection saves, using the same SessionID.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = JS_NewID()
        Dim clsSelectedList As New CZ_clsSelectedList
        With clsSelectedList
            .SessionID = List.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()

            If dgvList.CheckSelection.SelectedRows.Count <= 0 Then
                .MRowID = txtMRowID.Text
                .EntryID = txtMRowID.Text
                .DataAdd()
            Else
                For Each dr As DataRow In dgvList.CheckSelection.SelectedRows
                    .MRowID = dr.Item("MRowID")
                    .EntryID = dr.Item("MRowID")
                    .DataAdd()
                Next
            End If
            'ket noi goi bao cao o day
            If .DataSave() = False Then Exit Sub 'Neu ko luu duoc thi ket thuc
        End With

        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
    End Sub

    ''' <summary>
    ''' Runs the full check with BefSave(0), then saves the details before the header under a new
    ''' session ID. If either save fails, the mode is left unchanged so the user can correct and
    ''' retry. On success the form returns to viewing, calls ListEdit again and reloads the details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If .DetailSave() = False Then Exit Sub
            If .ListSave() = False Then Exit Sub
            iStatus = 1

            .ListEdit()

            DetailLoad(False)
        End With
    End Sub

    ''' <summary>
    ''' Adding (2): the new row is removed, and status becomes 0 if it was the only row, else 1.
    ''' Editing (3): pending header changes are rejected and status returns to 1. The old position
    ''' is then restored; if it is already current, no key change follows, so the details are
    ''' reloaded directly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount <= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' Runs on each mode change. CanClose decides whether the list grid and find bar can be used,
    ''' and the detail grid is editable only when iStatus is above 1. Filters and sorting on the
    ''' details are cleared so no row stays hidden, and adding or editing jumps to the document page
    ''' with focus on the department.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged

        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        With dgbDetail
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = True 'Dung de check cac ky tu dac biet
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The Copy menu item added in Me_Load arrives here through its Tag.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select

    End Sub

    ''' <summary>
    ''' Ctrl+N, as named in the menu caption, also runs Copy.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub

    ''' <summary>
    ''' Starts a new document from the current one; it needs adding to be enabled and a document
    ''' present (iStatus at least 1). The document page is selected before iStatus becomes 2, so the
    ''' page change still loads the source document's details. Each detail row then gets an empty
    ''' RowID so it is not tied to the source rows.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <= 0 Then Exit Sub

        'Tu dong chuyen tat ca cac buoc ve Add
        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()

        For Each drDetail In List.DetailData.Rows
            With drDetail
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next
    End Sub

    ''' <summary>
    ''' Toggles the tools popup on the current detail page; the Excel button is enabled only while
    ''' adding or editing.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = (iStatus > 1)
        End If
    End Sub

    ''' <summary>
    ''' Imports detail rows through the YPO.xlsx import dialog after the header check. The popup is
    ''' kept open during the dialog and its outer-click closing is restored at the end. An error in
    ''' the import jumps to the label, and the success path also falls through it, so the wait form
    ''' is closed on both paths and only a nonzero Err.Number is reported.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim fExcel As New AP_ImportExcel With {.Excel = CStr("YPO.xlsx")}
        If fExcel.ShowDialog() = DialogResult.OK Then
            On Error GoTo lỗi
            JS_WaitFormShow()

            List.DetailExcel()

            dgcDetail.DataSource = List.DetailData

            flpTools.HidePopup()
lỗi:
            JS_WaitFormClose()
            If Err.Number <> 0 Then JS_ActionBar1.MsgSet = Err.Description
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region


End Class
