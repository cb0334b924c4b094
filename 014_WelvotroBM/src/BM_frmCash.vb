' A DevExpress form for keeping cash budget plans, one per branch and period, each with a grid of
' income and expense detail lines. A master grid and the header fields are bound to List.ListBind,
' and the detail grid shows List.DetailData for the current row. The form's iStatus drives the
' behaviour: 0 means the list is empty, 1 is normal browsing, and the code treats values above 1
' as adding or editing. Action bar events change iStatus, and StatusChanged then sets up the
' controls again. A save runs BefSave validation, then DetailSave, then ListSave, all under one
' fresh SessionID.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class BM_frmCash
    ''' <summary>
    ''' Holds the master list and the detail table, and makes the data calls; every binding, grid
    ''' source and save in the form goes through this object.
    ''' </summary>
    Private Property List As New BM_clsCash

    Private Sub GridList()
        Dim dgvLayout As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID,
            .GridView = dgvList
        }
        dgvLayout.GridLayout()

        dgvList.OptionsSelection.MultiSelect = True
        ' Checkbox row selection matters for ClickPrint, which prints a list when more than one
        ' row is checked.
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub FindBarLoad()
        ' The default filter matches the current period ID, so the form opens on the current
        ' period's plans.
        Dim ctlFind As New JS_Find With {
            .DataField = "PeriodID",
            .DataFunc = "Like",
            .DataValue = JS_PeriodID
        }
        With JS_FindBar1
            .FindDefaultAdd(ctlFind)
            ' For non-admins, rows with iSPC above 1 that someone else created are excluded;
            ' single quotes in the login ID are doubled so it stays inside the SQL string literal.
            If JS_IsAdmin = False Then .Except = "(NOT ((A.iSPC>1) AND (B.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    Private Sub ComboLoad()
        Dim ctlBranch As New AD_cmbBranchList
        Dim ctlPeriod As New AD_cmbPeriodList
        With ctlBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Only unlocked branches can be chosen.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'ctlPeriod chọn tạo cmbPeriodID kỳ kế hoạch kế tiếp.
        With ctlPeriod
            .Combo = cmbPeriodID
            .iRange = 3 'Lớn hơn hoặc bằng tháng hiện tại.
            .iPeriodic = 1 'Chọn làm kỳ kế hoạch.
            .DataLoad()
        End With
    End Sub

    Private Sub DataBind()
        ' Binding the hidden txtMRowID makes its TextChanged fire whenever the current master row
        ' changes, and that event drives the detail reload.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub

    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Function BefSave() As Boolean
        Dim Result As Boolean = False
        ' Steps in order: clear old errors, push form values into List and pass it the status,
        ' check the combos, commit pending edits, require detail rows, check each row, and finally
        ' make sure no plan exists yet for this branch and period. Any failure shows the ErrorSave
        ' alert.
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        JS_ActionBar1.MsgClear()
        ' Or is used rather than OrElse so both combos are checked and each gets its own error
        ' mark.
        If JS_ErrorValidate(cmbBranchID, "") Or JS_ErrorValidate(cmbPeriodID, "") Then
        Else
            'Đối tượng controls nào khác tiếng việt thì tự gọi EndCurrentEdit
            'Trường hợp controls đặc biệt, phải bắt lần lượt gọi .EndCurrentEdit
            txtMemo2.Focus()
            Me.BindingContext(List.ListData).EndCurrentEdit()
            Me.BindingContext(List.DetailData).EndCurrentEdit()
            If dgvDetail.RowCount <= 0 Then
                With JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập chi tiết kế hoạch."
                    .Msg2 = "Please input detail"
                End With
                JS_ActionBar1.Msg = JS_Msg
            Else
                ' Kỳ kế hoạch cho đơn vị phải chưa tồn tại.
                If IsCheckDetail() = False Then
                ElseIf List.ListExists() Then
                    JS_ErrorPro.SetIconAlignment(cmbPeriodID, ErrorIconAlignment.MiddleLeft)
                    JS_ErrorPro.SetError(cmbPeriodID, "Kỳ này đã lập kế hoạch.")
                Else
                    Result = True
                End If
            End If
        End If

        If Result = False Then Call AP_ShowAlertPanel("ErrorSave")
        Return Result
    End Function

    Private Sub GridDetail()
        Dim dgvLayout As New JS_GridLayout With {
            .GridID = MenuAllow.MenuID & "D",
            .GridView = dgvDetail
        }
        dgvLayout.GridLayout()

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            'Chỉ có được bắt đâu sửa (EditMode).
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False

            'CLPRType
            Dim ctlPRType As JS_ComboX = TryCast(.Columns.Item("PRTypeID").ColumnEdit, JS_ComboX)
            Dim ctlPRTypeList As New CL_cmbPRTypeList
            With ctlPRTypeList
                .ComboX = ctlPRType
                ' The reason combo lists only unlocked types with iPRType 1 or 2, which are the
                ' two kinds IsCheckDetail knows how to check.
                .Where = "WHERE (IsLocked=0) AND (iPRType<=2)" 'Chi phí/thu nhập, loại trừ (-) HM
                .DataLoad()
            End With
        End With
    End Sub

    Private Sub DetailLoad()
        ' Skipped until the form is shown, so binding changes during Load don't fetch details.
        If IsShowed = False Then Return
        ' IsLoading is true only while details are fetched and the grid is bound to them again.
        List.IsLoading = True
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
        List.IsLoading = False
    End Sub

    Private Function IsCheckDetail() As Boolean
        Dim Result As Boolean = True
        With dgvDetail
            .ErrorReset()
            ' Rules per row: PRTypeID must not be empty; income (iPRType 1) must not be negative;
            ' expense (iPRType 2) must not be positive. A zero amount passes both. For example, an
            ' expense line of 500 gets the "< 0" error, while -500 or 0 passes.
            List.DetailData.AcceptChanges()
            With List.DetailData
                For R As Integer = 0 To .Rows.Count - 1
                    .Rows(R).ClearErrors()
                    If .Rows(R)("PRTypeID").Equals("") Then
                        .Rows(R).SetColumnError("PRTypeID", "Ô (Cell) này bắt buộc nhập.")
                    End If
                    If .Rows(R)("iPRType") = 1 Then 'Thu nhập
                        If .Rows(R)("BudgetAmt") < 0 Then
                            .Rows(R).SetColumnError("BudgetAmt", "Lý do loại Thu: Số tiền phải > 0.")
                        End If
                    End If
                    If .Rows(R)("iPRType") = 2 Then 'Chi phí
                        If .Rows(R)("BudgetAmt") > 0 Then
                            .Rows(R).SetColumnError("BudgetAmt", "Lý do loại Chi: Số tiền phải < 0.")
                        End If
                    End If
                    ' A row with any column error also gets a row-level message; the table's
                    ' HasErrors then makes the check return False.
                    If .Rows(R).HasErrors Then
                        .Rows(R).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                    End If
                Next
                If .HasErrors Then Result = False
            End With
        End With
        Return Result
    End Function

    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Only reacts while adding or editing, because the grid is read-only otherwise.
        If iStatus <= 1 Then Return

        Dim R As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "PRTypeID"
                'Đối tượng LookUpEdit.
                Dim cmbDetail As JS_ComboX = TryCast(dgvDetail.Columns.Item(e.Column.Name).ColumnEdit, JS_ComboX)
                If cmbDetail Is Nothing Then Return

                Dim Crr As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                ' Looks up the chosen key in the combo's data source and copies the type name and
                ' iPRType into the row, so IsCheckDetail applies the new type's sign rule. If the
                ' key isn't found, the row is left unchanged.
                Dim R3 As Object = cmbDetail.GetDataSourceRowByKeyValue(Crr)
                If R3 Is Nothing Then Return
                With R
                    .Item("PRTypeName1") = R3.Item("PRTypeName1")
                    .Item("iPRType") = R3.Item("iPRType")
                    .Item("iPRTypeText") = R3.Item("iPRTypeText")
                End With
        End Select
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each tab page is selected once, from last to first, so both tab controls end on their
        ' first page.
        For T As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = T
        Next
        For T As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = T
        Next
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F8 moves focus to the detail grid.
        If e.KeyCode = Keys.F8 Then dgcDetail.SetFocus()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' ComboLoad runs before DataBind so the combos already have their lists when the bindings
        ' set their text.
        List.MenuID = MenuAllow.MenuID
        ComboLoad()
        GridList()
        GridDetail()
        FindBarLoad()
        DataBind()
        ' The row ID box stays on the form only as a binding trigger; zero width hides it.
        txtMRowID.Width = 0

        'Add item
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép/Copy (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    'Đặt trước Find
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        ' Shows the chosen period's start and end dates; this also runs when moving between rows
        ' changes the bound period.
        cldDate1.DateTime = cmbPeriodID.GetColumnValue("Date1")
        cldDate2.DateTime = cmbPeriodID.GetColumnValue("Date2")
    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' Details are not reloaded while adding or editing, so unsaved lines are kept; on the list
        ' page the reload waits until the document page is opened.
        If iStatus > 1 Then Return
        If tabList.SelectedTabPage IsNot pageDoc Then Return
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is active only when not editing.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                ' Loads the details that were skipped while the list page was showing.
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets the status to 1 when there are rows, otherwise to 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgcList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' The status is set to AddNew before the row is added; DetailLoad ignores the status, so
        ' it loads the new row's details, and DetailNew then prepares the empty detail lines.
        iStatus = enuStatus.AddNew
        List.ListAdd()
        DetailLoad()
        List.DetailNew()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        'rnác vào kiểm tra phân quyền đối với thao tác sửa xóa dữ liệu của người khác.
        If sender.Tag.Equals("Deny") Then Return
        If List.ListDel Then
            ' The deleted row is removed from the binding and accepted so the deletion is not left
            ' pending. Example: with 5 rows and PositionOld 4, 4 rows remain; 4 is not < 4, so the
            ' binding moves to the last row (index 3).
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With no rows left there is no row to move to, so the details are reloaded directly.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        'rnác vào kiểm tra phân quyền đối với thao tác sửa xóa dữ liệu của người khác.
        If sender.Tag.Equals("Deny") Then Return
        iStatus = enuStatus.Edit
        List.ListEdit()
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        'Đối với chức năng này, có thể in danh sách, vào xác định điều kiện in.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            MRowID = txtMRowID.Text
        End If
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Return

        With List
            ' One new SessionID is shared by the detail save and the master save. Details are
            ' saved first; if that fails the status stays as it is, so the user can fix the data
            ' and save again.
            .SessionID = JS_NewID()
            If .DetailSave() = False Then Return
            If .ListSave Then
                iStatus = enuStatus.Normal
                DetailLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case enuStatus.AddNew
                'Sau cập nhật lại Status mới kiểm tra Chừng từa rỗng.
                If List.ListCount < 2 Then
                    iStatus = 0
                Else
                    iStatus = enuStatus.Normal
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case enuStatus.Edit
                iStatus = enuStatus.Normal
                ' Reverts every unsaved change in the master table.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position did not change, txtMRowID won't fire, so the details are reloaded here;
        ' otherwise moving back to PositionOld reloads them through the binding.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            'Trường hợp trước đây đang ở End [>>] & xóa thì không MoveLast được.
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' Định nghĩa cách thiết lập trạng thái cho các control khi Nhấn [btnNew], [btnPrev], [btnEdit],... hay bấm nút Add, Undo, Edit hay Delete
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The list grid and the find bar are usable only when CanClose is true.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvDetail
            ' The detail grid is editable only while adding or editing, and its filters and
            ' sorting are cleared on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case enuStatus.AddNew, enuStatus.Edit
                'Đối với Detail Grid, phải Click Next mới EditMode.
                tabList.SelectedTabPage = pageDoc
                cmbPeriodID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim MnuName As Object = Sender.Tag
        If MnuName = "Copy" Then
            Call Copy()
        End If
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Call Copy()
    End Sub

    Private Sub Copy()
        ' Copy needs the Add right and a current document (status above 0); it opens the document
        ' page, sets AddNew, then lets ListCopy duplicate the record.
        If JS_ActionBar1.AddEnable = False Then Return
        If iStatus <= 0 Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = enuStatus.AddNew
        List.ListCopy()
    End Sub

    Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' The Excel and reason-type tools are enabled only while adding or editing.
            btnExcel.Enabled = (iStatus > 1)
            btnPRType.Enabled = (iStatus > 1)
        End If
    End Sub

    Private Sub btnPRType_Click(sender As Object, e As EventArgs) Handles btnPRType.Click
        'Không cho tự động ẩn đóng Flyout.
        flpTools.Options.CloseOnOuterClick = False
        List.PRTypeLoad()
        dgcDetail.DataSource = List.DetailData
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
