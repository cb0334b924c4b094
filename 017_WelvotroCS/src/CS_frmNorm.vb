' Lets the user pick a source data set and an optional item, load candidate rows into a checkbox
' grid, and carry the checked rows through a chain of stored procedures. Grid prepares both grids
' and the source combo on load. The Add button runs DataLoad. The Save button runs BefSave,
' TempSave, DataCalc and DataSave in that order and stops at the first False. When the calculation
' returns rows, they appear on the second tab instead of being saved, and btnItem calls a further
' procedure for the same session.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Windows.Forms

Public Class CS_frmNorm

    ''' <summary>
    ''' Rows returned by CS_spNorm_Get and bound to the list grid.
    ''' </summary>
    Private Property ListData As DataTable
    ''' <summary>
    ''' Rows returned by CS_spNorm_Calc; any row in it halts the save chain.
    ''' </summary>
    Private Property ItemData As DataTable

    ''' <summary>
    ''' The list grid uses checkbox row selection because TempSave reads every checked row; the item
    ''' grid allows only one cell at a time.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        dgcItem.Dock = DockStyle.Fill

        Dim Grid As JS_GridLayout = New JS_GridLayout
        Dim GridItem As JS_GridLayout = New JS_GridLayout

        With Grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        With GridItem
            .GridID = "CSI"
            .GridView = dgvItem
            .GridLayout()
        End With

        With dgvItem
            .OptionsSelection.MultiSelect = False
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        End With

        '*/ --Load dữ liệu nguồn -- /*
        Dim cmbDataList As CS_cmbDataList = New CS_cmbDataList
        With cmbDataList
            .Combo = cmbDataID
            .DataLoad()
        End With
        ' When exactly one source exists it is preselected, so the user can load without choosing.
        If cmbDataID.ItemCount = 1 Then cmbDataID.ItemIndex = 0

        ' The item tab stays hidden until DataCalc returns rows.
        page2.PageVisible = False
        XtraTabControl1.SelectedTabPage = page1
    End Sub

    Private Sub DataLoad()
        ' Step 1 validates only the source combo, so loading needs no checked rows.
        If BefSave(1) = False Then Return

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spNorm_Get"
            .SqlParaClear()
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@FItemID", txtFItemID.Text)
            ListData = .ReturnDataTable()
        End With

        dgcList.DataSource = ListData
        dgvList.BestFitColumns()

        ' Each reload hides the item tab again, clearing earlier calculation results from view.
        page2.PageVisible = False
        XtraTabControl1.SelectedTabPage = page1
    End Sub

    ''' <summary>
    ''' Returns True when the procedure yields no rows, so the save may go on. With one or more rows
    ''' it shows them on the item tab and returns False, so ClickSave never reaches DataSave.
    ''' </summary>
    Private Function DataCalc()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spNorm_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@IsFullTree", CBool(optNorm.EditValue))
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable()
        End With


        If ItemData.Rows.Count = 0 Then Return True

        page2.PageVisible = True

        dgcItem.DataSource = ItemData
        XtraTabControl1.SelectedTabPage = page2

        Return False
    End Function

    ''' <summary>
    ''' Returns the ExecNonQuery result, which ClickSave treats as success or failure.
    ''' </summary>
    Private Function DataSave()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spNorm_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' Replaces the stored selection for this session and menu with the rows checked now; the
    ''' result of Selected.DataSave decides whether the chain continues.
    ''' </summary>
    Private Function TempSave()
        Dim Selected As CZ_clsSelectedList = New CZ_clsSelectedList
        With Selected
            .SessionID = MenuAllow.ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel() 'xóa hết danh sách trong lưới đã chọn trước đây, chỉ giữ lại danh sách chọn mới toanh
        End With

        '/* add data tung dong */
        For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            ' GetSelectedRows yields view row handles, so GetDataRow maps each one to its DataRow
            ' before MRowID is read.
            Dim Row As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            Selected.MRowID = CStr(Row("MRowID"))
            Selected.DataAdd()
        Next

        'lưu vào bảng tạm 
        If CBool(Selected.DataSave) = True Then Return True Else Return False

    End Function

    ''' <summary>
    ''' Clears error marks and bar messages first so only current problems show. Any step other than
    ''' 1 also requires at least one checked row.
    ''' </summary>
    Private Function BefSave(iStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()

        If JS_ErrorValidate(cmbDataID, "") Then Return False

        If iStep = 1 Then Return True

        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
            ' Save stays enabled while the grid has rows, so the user can tick some and retry.
            JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
            Return False
        End If

        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grid()
        iStatus = 1
    End Sub

    Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
        txtDataName.Text = cmbDataID.GetColumnValue("DataName")
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' TempSave runs before DataCalc and DataSave, which receive the same session ID under
        ' which the selection was stored.
        If BefSave(0) = False Then GoTo Failed
        If Not TempSave() Then GoTo Failed
        If Not DataCalc() Then GoTo Failed
        If Not DataSave() Then GoTo Failed
        DataLoad()
        JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
        Return
Failed:
        ' Every failed step lands here and re-enables Save only if the list still has rows.
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub

    Private Sub txtFItemID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFItemID.ButtonClick
        Dim AP_Listed As AP_frmPrintListed = New AP_frmPrintListed
        With AP_Listed
            .Listed.IsMultiSelect = False
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            ' Limits the picker to unlocked entries whose iItem is 7 or 8.
            .Listed.Except = "((iItem IN (7,8)) AND (IsLocked=0))"
            If .ShowDialog(Me) = DialogResult.OK Then
                txtFItemID.Text = .EntryID
            End If
        End With
    End Sub

    Private Sub btnItem_Click(sender As Object, e As EventArgs) Handles btnItem.Click
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CS_spItemList_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@DataID", cmbDataID.Text)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' On success the shown item rows are cleared and the message asks the user to repeat
            ' the transfer.
            If .ExecNonQuery() = True Then
                ItemData.Rows.Clear()
                JS_ActionBar1.MsgSet = "Đã chuyển danh mục. Anh/Chị vui lòng chuyển lại định mức."
            End If
        End With
    End Sub
End Class
