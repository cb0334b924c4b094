' A form that builds a fixed-asset depreciation document for a chosen period, branch and data set,
' then saves it. On load it loads the transaction settings, prepares the detail grid and lookup
' combos, and binds the header controls to List.ListBind, then appends a new header row with
' defaults. Add validates only the header (BefSave(1)) and asks List for DetailDep rows, which it
' shows in the grid. Save runs full validation (BefSave(0)), saves Dev with a fresh session ID,
' and then saves List's detail and header under that same ID. Option Compare Text makes the string
' comparisons below, such as the period check, case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.CL
Imports Welvotro.AD
Imports Welvotro.AP

Public Class FA_frmDepreciation

  Public Property BranchID As String = ""
  Public Property PeriodID As String = ""
  ''' <summary>
  ''' When PeriodID is set by the caller, Me_Load copies this into cmbiData.Text, so a value of 1
  ''' becomes "1".
  ''' </summary>
  Public Property iData As Byte

  ''' <summary>
  ''' Holds the header (ListData/ListBind) and the detail rows (DetailData). Every header control is
  ''' bound to ListBind.
  ''' </summary>
  Private Property List As New FA_clsAdjust
  ''' <summary>
  ''' Saved first in ClickSave. Its SessionID is then handed to List so that both saves share one
  ''' session.
  ''' </summary>
  Private Property Dev As New GA_clsEntryDev

  ''' <summary>
  ''' Walks every tabList page from last to first, and within each one walks every tabCommon and
  ''' tabDetail page the same way. Because each loop ends on index 0, the first page of every tab
  ''' control is left selected.
  ''' </summary>
  Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    Dim i As Integer

    For i = tabList.TabPages.Count - 1 To 0 Step -1
      tabList.SelectedTabPageIndex = i
      Dim n As Integer
      For n = tabCommon.TabPages.Count - 1 To 0 Step -1
        tabCommon.SelectedTabPageIndex = n
      Next
      For n = tabDetail.TabPages.Count - 1 To 0 Step -1
        tabDetail.SelectedTabPageIndex = n
      Next
    Next
  End Sub

  ''' <summary>
  ''' Trans must be loaded before it is shared with List. ListLoad runs before DataBind so the
  ''' bindings attach to the loaded ListBind. DepNew then appends the working row that the controls
  ''' edit.
  ''' </summary>
  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    JS_ActionBar1.Info.Trans.DataGet("FA")
    List.Trans = JS_ActionBar1.Info.Trans

    GridDetail()
    ComboLoad()

    iStatus = 2
    JS_ActionBar1.AddEnable = MenuAllow.IsAdd
    JS_ActionBar1.SaveEnable = False
    JS_ActionBar1.CloseEnable = True

    CanClose = True

    List.ListLoad("WHERE (G.MRowID IS NULL)")
    DataBind()
    DepNew()

    ' Caller presets are applied after DepNew, so they land in the new row. BranchID is applied
    ' only when PeriodID is also given.
    If Not PeriodID.Equals("") Then
      cmbPeriodID.Text = PeriodID
      cmbiData.Text = iData
      If Not BranchID.Equals("") Then cmbBranchID.Text = BranchID
    End If
  End Sub

  ''' <summary>
  ''' Each period change rewrites the row's date from the period combo's Date2 column and both
  ''' memos. For example, period P gives "Depreciation, Period: P". EndEdit commits these values
  ''' before ListRead runs.
  ''' </summary>
  Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
    With List.ListPosition
      .Item("PeriodID") = cmbPeriodID.Text
      .Item("DocumentDate") = cmbPeriodID.GetColumnValue("Date2")
      .Item("Memo1") = "Khấu hao TSCĐ, tháng: " + cmbPeriodID.Text
      .Item("Memo2") = "Depreciation, Period: " + cmbPeriodID.Text
    End With

    List.ListBind.EndEdit()
    List.ListRead()
  End Sub

  Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
    ' Step 1 checks only the header fields and the period bound, not the detail or the document
    ' number.
    If Not BefSave(1) Then Return
    SetAutoID()
  End Sub

  ''' <summary>
  ''' Pushes the current header choices into List before DetailDep, then shows the resulting
  ''' DetailData. Save stays disabled when no rows come back.
  ''' </summary>
  Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
    If Not BefSave(1) Then Return
    With List
      .IsBranch = chkIsBranch.Checked
      .PeriodID = cmbPeriodID.Text
      .BranchID = cmbBranchID.Text
      .iData = cmbiData.Text
      .DetailDep()
    End With

    dgcDetail.DataSource = List.DetailData
    JS_ActionBar1.SaveEnable = IIf(List.DetailData.Rows.Count > 0, True, False)
  End Sub

  ''' <summary>
  ''' Runs in a fixed order: full validation, Dev.DataSave, List.DetailSave and List.ListSave. Any
  ''' False stops the chain, and saves already done by earlier steps are not reversed here.
  ''' </summary>
  Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
    If Not BefSave(0) Then Return
    With Dev
      .TransID = "FA"
      .MRowID = ""
      .SessionID = JS_NewID()
      .iSave = 2
      If Not .DataSave Then Return
    End With

    With List
      .SessionID = Dev.SessionID
      If Not .DetailSave() Then Return
      If .ListSave() Then
        ' Clearing the detail and disabling Save means Add must be run again before another save.
        List.DetailData.Rows.Clear()
        JS_ActionBar1.SaveEnable = False
        With JS_Msg
          .Msg1 = "Trích và lưu khấu hao thành công."
          .Msg2 = "Successfull."
        End With

        JS_ActionBar1.Msg = JS_Msg
        cmbPeriodID.Focus()

      End If
    End With
  End Sub

  ''' <summary>
  ''' Leaves the grid editable but blocks new rows, and clears filtering and sorting so rows stay in
  ''' the order DetailDep produced. The document number is typed by hand only when numbering is not
  ''' automatic.
  ''' </summary>
  Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
    JS_ErrorPro.Clear()

    With dgvDetail
      .OptionsBehavior.ReadOnly = False
      .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
      .OptionsView.ShowAutoFilterRow = False
      .OptionsCustomization.AllowSort = False
      .ActiveFilter.Clear()
      .ClearSorting()
    End With

    If Not SetupAP.IsDual Then
      cmbiData.Enabled = False
    End If

    btnAutoID.Enabled = True
    txtDocumentID.Enabled = Not List.Trans.IsAuto
    If txtDocumentID.Enabled Then
      txtDocumentID.Focus()
    Else
      cldDocumentDate.Focus()
    End If
  End Sub

  ''' <summary>
  ''' Each binding has formatting enabled, and all of them point at the same ListBind current row.
  ''' </summary>
  Private Sub DataBind()
    cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
    txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
    cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
    cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
    txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
    txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
  End Sub

  Private Sub ComboLoad()
    With New AD_cmbBranchList
      .MenuID = MenuAllow.MenuID
      .Combo = cmbBranchID
      .IsAllow = True
      .iMRP = CByte(1)
      .Where = " WHERE (IsLocked=0)"
      .DataLoad()
    End With

    With New AD_cmbPeriodList
      .Combo = cmbPeriodID
      ' Range 0 is used when JS_IsWelvotro is True; otherwise 1 is used.
      .iRange = IIf(JS_IsWelvotro, 0, 1)
      .iPeriodic = CByte(1)
      .DataLoad()
    End With

    With New AP_cmbSystemList
      .Combo = cmbiData
      .FilterID = "iData"
      .DataLoad()
    End With
  End Sub

  ''' <summary>
  ''' Fetches the next FA document number for the entry date, data set and branch. It writes the
  ''' number into the text box and then calls List.ListWrite, the same call BefSave makes at its
  ''' start.
  ''' </summary>
  Private Sub SetAutoID()
    With New AD_clsTransAuto
      .TransID = "FA"
      .EntryDate = cldDocumentDate.DateTime
      .iData = cmbiData.Text
      .BranchID = cmbBranchID.Text
      .ObjectID = ""
      .BankAcnoID = ""
      .GetNextID()
      txtDocumentID.Text = .NextID
      List.ListWrite()
    End With
  End Sub

  ''' <summary>
  ''' Or, not OrElse, makes all four controls validate, so every missing field is flagged at once.
  ''' </summary>
  Private Function BefSave(_Step As Byte) As Boolean
    JS_ErrorPro.Clear()
    List.ListWrite()
    List.iSave = 2
    Dim IsError As Boolean = JS_ErrorValidate(cmbBranchID)
    IsError = IsError Or JS_ErrorValidate(cmbPeriodID)
    IsError = IsError Or JS_ErrorValidate(txtMemo1)
    IsError = IsError Or JS_ErrorValidate(cmbiData)
    If IsError Then Return False
    ' This is a text comparison. A period that sorts equal to or before SetupAD.PeriodID0 is
    ' rejected.
    If cmbPeriodID.Text <= SetupAD.PeriodID0 Then
      JS_ActionBar1.MsgSet = "Từ ngày sai"
      Return False
    End If
    If _Step = 1 Then Return True
    ' Moving focus off the grid and ending the current edits commits any pending cell and header
    ' edits before the row count and checks read them.
    txtMemo2.Focus()
    BindingContext(List.ListData).EndCurrentEdit()
    BindingContext(List.DetailData).EndCurrentEdit()
    If dgvDetail.RowCount <= 0 Then
      With JS_Msg
        .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
        .Msg2 = "Please input detail"
      End With

      JS_ActionBar1.Msg = JS_Msg
      Return False
    End If

    dgvDetail.ErrorReset()
    If Not IsCheckDetail() Then Return False

    ' With automatic numbering, the number is fetched again just before saving. It is then
    ' required and checked for duplicates through ListExists.
    If List.Trans.IsAuto Then
      SetAutoID()
    End If
    If JS_ErrorValidate(txtDocumentID) Then Return False
    If List.ListExists Then
      JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
      JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
      Return False
    End If

    Return True
  End Function

  ''' <summary>
  ''' Sets the defaults of the new header row. PeriodID starts from JS_PeriodID and iData from 1.
  ''' </summary>
  Private Sub DepNew()
    JS_ActionBar1.DataSource = List.ListBind
    With List.ListAdd
      .Item("PeriodID") = JS_PeriodID
      .Item("TransID") = "FA"
      .Item("iApp") = 3
      .Item("iData") = 1
      .Item("iClosed") = 0
      .Item("Inherited") = 0
      .Item("SysID") = "Dep"
      .EndEdit()
    End With
  End Sub

  ''' <summary>
  ''' The "FPD" layout is applied first, and the options below are set afterwards. Each lookup
  ''' column's editor is then filled. TryCast yields Nothing when a column's editor is not a
  ''' JS_ComboX.
  ''' </summary>
  Private Sub GridDetail()
    dgcDetail.Dock = DockStyle.Fill

    Dim cbx As JS_ComboX

    With New JS_GridLayout
      .GridID = "FPD"
      .GridView = dgvDetail
      .GridLayout()
    End With

    With dgvDetail
      .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
      .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
      .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
      .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
      .OptionsSelection.MultiSelect = True
      .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
      .OptionsCustomization.AllowSort = False
    End With

    cbx = TryCast(DirectCast(dgvDetail.Columns("OffFaAcctID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, JS_ComboX)
    With New CL_cmbAccountList
      .ComboX = cbx
      ' Both offset-account columns offer only unlocked, non-parent accounts whose iAccount is 7
      ' or 9.
      .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)))"
      .DataLoad()
    End With

    cbx = TryCast(DirectCast(dgvDetail.Columns("OffDepAcctID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, JS_ComboX)
    With New CL_cmbAccountList
      .ComboX = cbx
      .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)))"
      .DataLoad()
    End With

    cbx = TryCast(DirectCast(dgvDetail.Columns("ProjID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, JS_ComboX)
    With New CL_cmbProjectList
      .ComboX = cbx
      .Where = " WHERE (IsLocked=0)"
      .DataLoad()
    End With

    cbx = TryCast(DirectCast(dgvDetail.Columns("JobID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, JS_ComboX)
    With New CL_cmbJobList
      .ComboX = cbx
      .Where = " WHERE (IsLocked=0)"
      .DataLoad()
    End With

    cbx = TryCast(DirectCast(dgvDetail.Columns("CostID"), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, JS_ComboX)
    With New CL_cmbCostList
      .ComboX = cbx
      .Where = " WHERE (IsLocked=0)"
      .DataLoad()
    End With
  End Sub

  ''' <summary>
  ''' Returns True when no row has errors. AcceptChanges commits the row states first, and errors
  ''' from an earlier run are cleared per row.
  ''' </summary>
  Private Function IsCheckDetail() As Boolean
    Dim IsError As Boolean = True
    List.DetailData.AcceptChanges()
    With List.DetailData
      Dim i As Integer
      For i = 0 To .Rows.Count - 1
        .Rows(i).ClearErrors()
        If .Rows(i).Item("OffFaAcctID").Equals("") Then
          .Rows(i).SetColumnError("OffFaAcctID", "Ô (Cell) này bắt buộc nhập.")
          dgvDetail.Columns("OffFaAcctID").Visible = True
        End If
        If .Rows(i).Item("OffDepAcctID").Equals("") Then
          .Rows(i).SetColumnError("OffDepAcctID", "Ô (Cell) này bắt buộc nhập.")
          dgvDetail.Columns("OffDepAcctID").Visible = True
        End If
        ' Project, job and cost are required only when either account on the row flags them. For
        ' example, IsJob1=0, IsJob2=1 and an empty JobID mark JobID as an error and unhide that
        ' column.
        If (.Rows(i).Item("IsProj1") > 0 OrElse .Rows(i).Item("IsProj2") > 0) AndAlso
          JS_IsNull(.Rows(i).Item("ProjID"), "").Equals("") Then
          .Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
          dgvDetail.Columns("ProjID").Visible = True
        End If
        If (.Rows(i).Item("IsJob1") > 0 OrElse .Rows(i).Item("IsJob2") > 0) AndAlso
          JS_IsNull(.Rows(i).Item("JobID"), "").Equals("") Then
          .Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
          dgvDetail.Columns("JobID").Visible = True
        End If
        If (.Rows(i).Item("IsCost1") > 0 OrElse .Rows(i).Item("IsCost2") > 0) AndAlso
          JS_IsNull(.Rows(i).Item("CostID"), "").Equals("") Then
          .Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.")
          dgvDetail.Columns("CostID").Visible = True
        End If
        If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
      Next

      ' DataTable.HasErrors is True if any row's error was set above.
      If .HasErrors Then IsError = False
    End With

    Return IsError
  End Function

  ''' <summary>
  ''' When either offset account changes, the chosen account's IsJob/IsCost/IsProj flags are copied
  ''' into the row. Suffix 1 is used for OffFaAcctID and suffix 2 for OffDepAcctID, and
  ''' IsCheckDetail relies on these flags.
  ''' </summary>
  Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
    Dim row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
    Select Case e.Column.Name
      Case "OffFaAcctID", "OffDepAcctID"
        Dim cbx As JS_ComboX = TryCast(DirectCast(dgvDetail.Columns(e.Column.Name), DevExpress.XtraGrid.Columns.GridColumn).ColumnEdit, JS_ComboX)
        If cbx Is Nothing Then Exit Sub

        Dim _AcctID As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
        Dim DrSelect As Object = cbx.GetDataSourceRowByKeyValue(_AcctID)
        ' If the value matches no source row, the existing flags are left as they were.
        If DrSelect Is Nothing Then Exit Sub

        Select Case e.Column.Name
          Case "OffFaAcctID"
            With row
              .Item("IsJob1") = DrSelect.Item("IsJob")
              .Item("IsCost1") = DrSelect.Item("IsCost")
              .Item("IsProj1") = DrSelect.Item("IsProj")
            End With
          Case "OffDepAcctID"
            With row
              .Item("IsJob2") = DrSelect.Item("IsJob")
              .Item("IsCost2") = DrSelect.Item("IsCost")
              .Item("IsProj2") = DrSelect.Item("IsProj")
            End With
        End Select
    End Select
  End Sub
End Class
