' Shows data brought in from an Excel import in two read-only grids, checks it for errors and
' saves it through stored procedures. After the import dialog returns OK, DataLoad calls the same
' load procedure twice, once for document rows and once for item rows, and binds each result to
' its grid. DataCheck turns the iError code on each row into a message and flags the matching
' cell. Save runs this check first and only then calls the save procedure. iStatus records the
' form's state: 0 when nothing is loaded, 2 after a load with document rows, 1 after a successful
' save.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class IM_frmInsideExcel
    Private Property ListData As DataTable
    Private Property ItemData As DataTable

    ''' <summary>
    ''' Applies the saved layout "IIEX1", then allows selecting blocks of cells while blocking edits
    ''' to the loaded values.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim objLayout As New JS_GridLayout
        With objLayout
            .GridID = "IIEX1"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsBehavior.ReadOnly = True
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
    End Sub
    ''' <summary>
    ''' Same setup as GridList, for the item grid under layout "IIEX2".
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        Dim objLayout As New JS_GridLayout
        With objLayout
            .GridID = "IIEX2"
            .GridView = dgvItem
            .Layout()
        End With
        dgvItem.OptionsBehavior.ReadOnly = True
        dgvItem.OptionsSelection.MultiSelect = True
        dgvItem.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both date boxes are disabled, so the period comes only from the control's own settings,
        ' which must be assigned before its DataLoad.
        With AP_PeriodDate1
            .Date1Enable = False
            .Date2Enable = False
            .iPeriodic = 1
            .iRange = 1
            .DataLoad()
        End With
        Call GridList()
        Call GridItem()
        ' State 0 means no data is loaded.
        iStatus = 0
    End Sub
    Private Sub DataLoad()
        ' Both calls use the same procedure, period and output name and differ only in @IsItem.
        ' Parameters are cleared before each call so the second call does not also send the first
        ' call's values.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideExcel_Get"
            .SqlParaClear()
            .SqlParaAdd("@Date1", AP_PeriodDate1.Date1)
            .SqlParaAdd("@Date2", AP_PeriodDate1.Date2)
            .SqlParaAdd("@IsItem", 0)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable()

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideExcel_Get"
            .SqlParaClear()
            .SqlParaAdd("@Date1", AP_PeriodDate1.Date1)
            .SqlParaAdd("@Date2", AP_PeriodDate1.Date2)
            .SqlParaAdd("@IsItem", 1)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable()
        End With
        dgcList.DataSource = ListData
        dgcItem.DataSource = ItemData
        ' Only the document table decides the state. For example, 0 document rows with 5 item rows
        ' still gives 0.
        iStatus = IIf(ListData.Rows.Count > 0, 2, 0)
        ' The check button is enabled exactly when saving is.
        JS_ActionBar1.EditEnable = JS_ActionBar1.SaveEnable
    End Sub
    ''' <summary>
    ''' No grid rows are passed. The procedure gets only the menu ID, login and output name, and the
    ''' result of ExecNonTrans is returned.
    ''' </summary>
    Private Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideExcel_Save"
            .SqlParaClear()
            .SqlParaAdd("@TransID", MenuAllow.MenuID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Reads the iError code that the load procedure put on each row, writes the message into
    ''' ErrorText and marks the related column. A code not listed here, such as 0, leaves the row
    ''' unmarked. Returns False when either table has any marked row.
    ''' </summary>
    Private Function DataCheck() As Boolean
        Dim IsValid As Boolean = True
        dgvList.ErrorReset()
        dgvItem.ErrorReset()
        For Each dtrRow As DataRow In ListData.Rows
            JS_FixNull(dtrRow)
            With dtrRow
                ' Old marks are cleared first so a repeated check does not keep errors that no
                ' longer apply.
                .ClearErrors()
                Select Case .Item("iError")
                    Case 1
                        .Item("ErrorText") = "Số chứng từ bị trùng (trùng dòng)."
                        .SetColumnError("DocumentID", .Item("ErrorText"))
                    Case 2
                        .Item("ErrorText") = "Số chứng từ bị trùng (trùng phiếu)."
                        .SetColumnError("DocumentID", .Item("ErrorText"))
                    Case 3
                        .Item("ErrorText") = "Mã đơn vị không đúng."
                        .SetColumnError("BranchID", .Item("ErrorText"))
                    Case 4
                        .Item("ErrorText") = "Lý do nhập xuất không đúng."
                        .SetColumnError("IEModeID", .Item("ErrorText"))
                    Case 5
                        .Item("ErrorText") = "Mã đối tượng không đúng."
                        .SetColumnError("ObjectID", .Item("ErrorText"))
                End Select
                ' A row-level note is added only when some cell in the row was marked.
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        For Each dtrRow As DataRow In ItemData.Rows
            With dtrRow
                .ClearErrors()
                ' Item codes follow their own numbering. Codes 11 and 12 share one message but
                ' mark different account columns.
                Select Case .Item("iError")
                    Case 1
                        .Item("ErrorText") = "Số chứng từ không tồn tại."
                        .SetColumnError("DocumentID", .Item("ErrorText"))
                    Case 2
                        .Item("ErrorText") = "Mã hàng này không có trong danh mục."
                        .SetColumnError("ItemID", .Item("ErrorText"))
                    Case 3
                        .Item("ErrorText") = "Mã màu này không có trong danh mục."
                        .SetColumnError("ColorID", .Item("ErrorText"))
                    Case 4
                        .Item("ErrorText") = "Mã Size này không có trong danh mục."
                        .SetColumnError("SizeID", .Item("ErrorText"))
                    Case 5
                        .Item("ErrorText") = "Mã Abc này không có trong danh mục."
                        .SetColumnError("AbcID", .Item("ErrorText"))
                    Case 6
                        .Item("ErrorText") = "Mã kho này không có trong danh mục."
                        .SetColumnError("StoreID", .Item("ErrorText"))
                    Case 7
                        .Item("ErrorText") = "Mã vị trí này không có trong danh mục."
                        .SetColumnError("LocalID", .Item("ErrorText"))
                    Case 8
                        .Item("ErrorText") = "Mã dự án này không có trong danh mục."
                        .SetColumnError("ProjID", .Item("ErrorText"))
                    Case 9
                        .Item("ErrorText") = "Mã TTCP này không có trong danh mục."
                        .SetColumnError("JobID", .Item("ErrorText"))
                    Case 10
                        .Item("ErrorText") = "Mã mục phí này không có trong danh mục."
                        .SetColumnError("CostID", .Item("ErrorText"))
                    Case 11
                        .Item("ErrorText") = "Mã tài khoản này không có trong danh mục."
                        .SetColumnError("IvmAcctID", .Item("ErrorText"))
                    Case 12
                        .Item("ErrorText") = "Mã tài khoản này không có trong danh mục."
                        .SetColumnError("OffAcctID", .Item("ErrorText"))
                End Select
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        ' A table's HasErrors is True when any of its rows carries a row or column error.
        If ListData.HasErrors Then IsValid = False
        If ItemData.HasErrors Then IsValid = False

        Return IsValid
    End Function
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Stops before opening the import dialog when the period is invalid.
        If AP_PeriodDate1.IsErrorValidate Then Exit Sub
        Dim frmExcel As New AP_ImportExcel With {.Excel = "IIEX.xlsx"}
        ' Data is reloaded only on OK. If the dialog is cancelled, the current grids are left as
        ' they are.
        If frmExcel.ShowDialog = DialogResult.OK Then
            JS_WaitFormShow()
            Call DataLoad()
            JS_WaitFormClose()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Saving stops at the first failed step, and the form stays open so the user can see the
        ' marks.
        If Not DataCheck() Then Exit Sub
        If Not DataSave Then Exit Sub
        ' State 1 marks a completed save before the form closes.
        iStatus = 1
        Me.Close()
        JS_ActionBar1.MsgSet = "Đã import thành công."
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Clears only the rows held in memory, which also empties the bound grids. The server is
        ' not called.
        ListData.Rows.Clear()
        ItemData.Rows.Clear()
        iStatus = 0
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Runs the same check as Save without saving, so cell marks and a message show whether
        ' saving would go ahead.
        If DataCheck() Then
            JS_ActionBar1.MsgSet = "Dữ liệu kiểm tra không thấy lỗi."
        Else
            JS_ActionBar1.MsgSet = "Dữ liệu kiểm tra gặp lỗi. Anh/Chị vui lòng xem lại."
        End If
    End Sub
End Class
