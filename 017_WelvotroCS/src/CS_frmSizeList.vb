' Shows a checkbox-selectable grid of sizes for the data ID chosen in a combo, and saves the rows
' the user checks. Loading validates only the combo and then fills the grid from a stored
' procedure. Saving runs in a fixed order: BefSave(0) checks the combo and the checked rows.
' TempSave then stores each checked SizeID under the session and menu IDs, and DataSave calls a
' procedure with the same session ID to apply them. A successful save reloads the list.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class CS_frmSizeList
  Inherits Libs.JS_Form

  Private Property ListData As DataTable

#Region "FormLoad"
  Private Sub Grid()
    dgcList.Dock = DockStyle.Fill

    Dim clsGrid As New JS_GridLayout
    With clsGrid
      .GridID = MenuAllow.MenuID
      .GridView = dgvList
      .GridLayout()
    End With
    With dgvList
      .OptionsSelection.MultiSelect = True
      .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End With

    '----------------- Load Combo ---------------------
    Dim clsCmb As New CS_cmbDataList
    With clsCmb
      .Combo = cmbDataID
      .DataLoad()
    End With
    ' With only one entry, the combo is preselected so the user can load without choosing.
    If cmbDataID.ItemCount = 1 Then
      cmbDataID.ItemIndex = 0
    End If
  End Sub

#End Region

#Region "Access Data"
  Private Sub DataLoad()
    ' Step 1 checks only the combo, so loading needs no checked rows.
    If BefSave(1) = False Then Return
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "CS_spSizeList_Get"
      .SqlParaClear()
      .SqlParaAdd("@DataID", cmbDataID.Text)
      ListData = .ReturnDataTable
    End With
    ' Rebinding raises DataSourceChanged, which enables Save only when rows exist.
    dgcList.DataSource = ListData
    dgvList.BestFitColumns()
  End Sub

  Private Function DataSave()
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "CS_spSizeList_Save"
      .SqlParaClear()
      .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
      .SqlParaAdd("@DataID", cmbDataID.Text)
      .SqlParaAdd("@CreatorID", JS_LoginID)
      ' The save handler uses this result as a success flag.
      Return .ExecNonQuery()
    End With
  End Function

  Private Function TempSave()
    Dim clsTemp As New CZ_clsSelectedList
    With clsTemp
      .SessionID = MenuAllow.ParaFR.SessionID
      .MenuID = MenuAllow.MenuID
      ' DataDel runs before any entry is added, then one entry per checked row follows.
      .DataDel()
      For i = 0 To dgvList.GetSelectedRows.Count - 1
        ' GetSelectedRows yields grid row handles, and GetDataRow maps each to its underlying
        ' DataRow.
        Dim r = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
        .EntryID = r.Item("SizeID")
        .DataAdd()
      Next
      If .DataSave() = True Then
        Return True
      Else
        Return False
      End If
    End With
  End Function
#End Region

#Region "Event"
  Private Function BefSave(ByVal iStep As Byte) As Boolean
    JS_ErrorPro.Clear()
    JS_ActionBar1.MsgClear()
    If JS_ErrorValidate(cmbDataID) = True Then Return False
    ' Any other step value also requires at least one checked row.
    If iStep = 1 Then Return True
    If dgvList.GetSelectedRows.Count <= 0 Then
      JS_ActionBar1.MsgSet = "Anh/Chị chưa chọn dữ liệu để thừa hưởng."
      JS_ActionBar1.SaveEnable = (dgvList.RowCount > 0)
      Return False
    End If
    Return True
  End Function

#End Region

  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    Grid()
    iStatus = 1
  End Sub

  Private Sub cmbDataID_TextChanged(sender As Object, e As EventArgs) Handles cmbDataID.TextChanged
     txtDataName.Text = cmbDataID.GetColumnValue("DataName")
  End Sub

  Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
    JS_ActionBar1.SaveEnable = (dgvList.RowCount > 0)
  End Sub

  Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
    DataLoad()
  End Sub

  Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
    ' Any failed step jumps to Sect, where Save stays enabled while the grid has rows, so the user
    ' can retry.
    If BefSave(0) = False Then GoTo Sect
    If Not TempSave() Then GoTo Sect
    If Not DataSave() Then GoTo Sect

    DataLoad()
    JS_ShowAlert(Me, "Thừa hưởng dữ liệu thành công.", "Thông báo . . .")
    Return

Sect:
    JS_ActionBar1.SaveEnable = (dgvList.RowCount > 0)
  End Sub

End Class
