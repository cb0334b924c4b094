' Maintains the item-group account mapping for one data source chosen in cmbDataID. Grid prepares
' the lookup editors and the source combo, and Add (DataLoad) fetches the groups into ListData.
' Save runs BefSave(0) to check the checked rows, then DataSave writes each checked row, and then
' DataLoad reloads the list. DataLoad, DataSave and BefSave share ListData, the grid's check
' selection and cmbDataID.Text as the data key.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class CS_frmItemGrp

  ''' <summary>
  ''' Table last returned by CS_spItemGrp_Get; BefSave checks its HasErrors to decide whether
  ''' validation failed.
  ''' </summary>
  Private Property ListData As DataTable

  ''' <summary>
  ''' Runs once from Me_Load and must come before any load, because it sets up the grid's layout and
  ''' every lookup editor.
  ''' </summary>
  Private Sub Grid()

    dgcList.Dock = DockStyle.Fill
    Dim oGridLayout As New JS_GridLayout

    With oGridLayout
      .GridID = MenuAllow.MenuID
      .GridView = dgvList
      .GridLayout()
    End With

    With dgvList
      ' Check selection is what DataSave and BefSave iterate, so only checked rows are validated
      ' and saved.
      .IsCustomSelection = True
      .OptionsSelection.MultiSelect = True
      .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
    End With

    ' TryCast gives Nothing if the column's editor is not a JS_ComboX.
    Dim _cboStoreID As JS_ComboX = TryCast(dgvList.Columns("StoreID").ColumnEdit, JS_ComboX)
    Dim _cmbStoreID As New CL.CL_cmbStoreList
    With _cmbStoreID
      .ComboX = _cboStoreID
      .IsAllow = False
      .Where = "((IsLocked=0) AND (iStore NOT IN (2,3,4)))"
      .DataGet()
    End With

    ''Cột tài khoản hàng hóa
    Dim _cboIvm As JS_ComboX = TryCast(dgvList.Columns("IvmAcctID").ColumnEdit, JS_ComboX)
    Dim _cmbIvm As New CL.CL_cmbAccountList
    With _cmbIvm
      .ComboX = _cboIvm
      ' The account columns use different iAccount sets: inventory allows 0, 5 and 7, in-transit
      ' and cost allow 0 and 7, and sales allows 6 and 7. Every set excludes locked and parent
      ' accounts.
      .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,5,7))"
      .DataLoad()
    End With

    ''Cột tài khoản hàng đang đi đường

    Dim _cboOff As JS_ComboX = TryCast(dgvList.Columns("OffAcctID").ColumnEdit, JS_ComboX)
    Dim _cmbOff As New CL.CL_cmbAccountList
    With _cmbOff
      .ComboX = _cboOff
      .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,7))"
      .DataLoad()
    End With

    ''Cột tài khoản chi phí
    Dim _cboCost As JS_ComboX = TryCast(dgvList.Columns("CostAcctID").ColumnEdit, JS_ComboX)
    Dim _cmbCost As New CL.CL_cmbAccountList
    With _cmbCost
      .ComboX = _cboCost
      .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (0,7))"
      .DataLoad()
    End With

    ''Cột tài khoản doanh thu

    Dim _cboSale As JS_ComboX = TryCast(dgvList.Columns("SaleAcctID").ColumnEdit, JS_ComboX)
    Dim _cmbSale As New CL.CL_cmbAccountList
    With _cmbSale
      .ComboX = _cboSale
      .Where = " WHERE (IsLocked=0) AND (IsParent=0) AND (iAccount IN (6,7))"
      .DataLoad()
    End With

    ''Cột công trình
    Dim _cboJob As JS_ComboX = TryCast(dgvList.Columns("JobID").ColumnEdit, JS_ComboX)
    Dim _cmbJob As New CL.CL_cmbJobList
    With _cmbJob
      .ComboX = _cboJob
      .Where = " WHERE (IsLocked=0)"
      .DataLoad()
    End With

    Dim _cboStage As JS_ComboX = TryCast(dgvList.Columns("StageID").ColumnEdit, JS_ComboX)
    Dim _cmbStage As New CL.CL_cmbPMStage
    With _cmbStage
      .ComboX = _cboStage
      .Where = " WHERE (IsLocked=0)"
      .DataLoad()
    End With

    Dim oCS_cmbDataList As New CL.CS_cmbDataList
    With oCS_cmbDataList
      .Combo = cmbDataID
      .DataLoad()
    End With

    ' When only one data source exists it is selected automatically, so the user can press Add
    ' straight away.
    If cmbDataID.ItemCount = 1 Then
      cmbDataID.ItemIndex = 0
    End If

  End Sub

  Private Sub DataLoad()

    ' Step 1 only checks that a data source is chosen; row checks are skipped.
    If Not BefSave(1) Then Exit Sub

    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "CS_spItemGrp_Get"
      .SqlParaClear()
      .SqlParaAdd("@DataID", cmbDataID.Text)
      ListData = .ReturnDataTable()
    End With
    ' Rebinding raises DataSourceChanged, which turns Save on or off from the row count.
    dgcList.DataSource = ListData

    dgvList.BestFitColumns()

  End Sub

  ''' <summary>
  ''' Writes each checked row with its own stored-procedure call and returns False at the first
  ''' failed call. Rows sent before that failure stay saved.
  ''' </summary>
  Private Function DataSave()

    For Each oRowSelect As DataRow In dgvList.CheckSelection.SelectedRows
      With JS_SVR
        .SqlCmdType = CommandType.StoredProcedure
        .SqlText = "CS_spItemGrp_Save"
        .SqlParaClear()
        .SqlParaAdd("@DataID", cmbDataID.Text)

        .SqlParaAdd("ItemGrpID", oRowSelect("ItemGrpID"))
        .SqlParaAdd("IvmAcctID", oRowSelect("IvmAcctID"))
        .SqlParaAdd("OffAcctID", oRowSelect("OffAcctID"))
        .SqlParaAdd("CostAcctID", oRowSelect("CostAcctID"))
        .SqlParaAdd("SaleAcctID", oRowSelect("SaleAcctID"))

        .SqlParaAdd("StoreID", oRowSelect("StoreID"))

        .SqlParaAdd("StageID", oRowSelect("StageID"))
        .SqlParaAdd("JobID", oRowSelect("JobID"))

        ' The current login is sent with each row.
        .SqlParaAdd("@CreatorID", JS_LoginID)
        If Not .ExecNonQuery() Then Return False
      End With
    Next

    Return True

  End Function

  ''' <summary>
  ''' A step of 1 checks only the data source. Any other value also requires at least one checked
  ''' row, and fills in column errors on the checked rows.
  ''' </summary>
  Private Function BefSave(ByVal iStep As Byte) As Boolean

    Dim iDCSave As Integer

    JS_ErrorPro.Clear()
    dgvList.ErrorReset()
    JS_ActionBar1.MsgClear()

    ' A True result means cmbDataID failed validation, so the check stops there.
    If JS_ErrorValidate(cmbDataID, "") Then Return False
    If iStep = 1 Then Return True

    ' Nothing checked means nothing to save. Save stays on only if the grid has rows to pick from.
    If dgvList.CheckSelection.SelectedCount <= 0 Then
      JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
      JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
      Return False
    End If

    iDCSave = dgvList.CheckSelection.SelectedCount
    For i As Integer = 0 To iDCSave - 1
      Dim oRow As DataRow
      Dim oRowError As DataRow
      oRow = dgvList.CheckSelection.SelectedRows(i)
      oRowError = oRow

      ' Required columns are judged by the grid's display text, so a blank cell is flagged. The
      ' flagged column is unhidden so the user can see the error.
      If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "StoreID").Equals("") Then
        oRowError.SetColumnError("StoreID", "Ô (Cell) này bắt buộc nhập.")
        dgvList.Columns("StoreID").Visible = True
      End If
      If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "IvmAcctID").Equals("") Then
        oRowError.SetColumnError("IvmAcctID", "Ô (Cell) này bắt buộc nhập.")
        dgvList.Columns("IvmAcctID").Visible = True
      End If
      If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "OffAcctID").Equals("") Then
        oRowError.SetColumnError("OffAcctID", "Ô (Cell) này bắt buộc nhập.")
        dgvList.Columns("OffAcctID").Visible = True
      End If
      If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "CostAcctID").Equals("") Then
        oRowError.SetColumnError("CostAcctID", "Ô (Cell) này bắt buộc nhập.")
        dgvList.Columns("CostAcctID").Visible = True
      End If
      If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "SaleAcctID").Equals("") Then
        oRowError.SetColumnError("SaleAcctID", "Ô (Cell) này bắt buộc nhập.")
        dgvList.Columns("SaleAcctID").Visible = True
      End If
      ' Rows whose iItem is 7, 8 or 9 also need a job and a stage. For these columns, the text
      ' "ZZZ" is rejected the same way as a blank.
      If {7, 8, 9}.Contains(CInt(oRowError("iItem"))) Then
        If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "JobID").Equals("") Or dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "JobID").Equals("ZZZ") Then
          oRowError.SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
          dgvList.Columns("JobID").Visible = True
        End If
        If dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "StageID").Equals("") Or dgvList.GetRowCellDisplayText(dgvList.CheckSelection.SelectedIndex(i), "StageID").Equals("ZZZ") Then
          oRowError.SetColumnError("StageID", "Ô (Cell) này bắt buộc nhập.")
          dgvList.Columns("StageID").Visible = True
        End If
      End If

      ' The row-level message marks the whole row as having errors, as well as its cells.
      If oRowError.HasErrors Then
        oRowError.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
      End If
    Next

    ' Checked on the whole table, so any row with an error blocks the save.
    If ListData.HasErrors Then
      JS_ActionBar1.MsgSet = "Danh sách dữ liệu Ô (Cell) bị báo lỗi."
      Return False
    End If

    Return True

  End Function

  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    Grid()
    Me.iStatus = JS_Status.Status_Normal
    JS_ActionBar1.IsAllow = False
  End Sub

  ''' <summary>
  ''' Shows the name of the chosen data source beside the combo.
  ''' </summary>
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
    ' If validation or saving fails, the list is not reloaded and Save is turned back on when rows
    ' remain. Success reloads the list and then shows the alert.
    If Not BefSave(0) Then GoTo ERROR_
    If Not DataSave() Then GoTo ERROR_
    DataLoad()
    JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
    Exit Sub
ERROR_:
    JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
  End Sub

End Class
