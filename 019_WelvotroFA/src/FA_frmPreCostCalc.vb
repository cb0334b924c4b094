' Builds, checks and saves a prepaid-cost allocation voucher (transaction "FE") for one accounting
' period. On load the form reads the FE transaction settings, lays out the detail grid and combos,
' loads the list, binds the header controls and adds a fresh header row, then applies the period,
' data layer and branch passed in by the caller. Add checks the header and has the list object
' compute allocation detail rows into the grid. Save runs every check, saves through Dev under a
' new session ID, then saves detail and header under that same session. Option Compare Text makes
' string comparisons here, such as the period check, case-insensitive.
Option Compare Text

Imports Welvotro.Libs

Public Class FA_frmPreCostCalc
    ''' <summary>Mã kỳ kế toán chọn được</summary>
    Public Property PeriodID As String = ""

    ''' <summary>Chi nhánh do màn hình gọi truyền vào (rỗng: giữ chi nhánh mặc định)</summary>
    Public Property BranchID As String = ""

    ''' <summary>Lớp dữ liệu của khối Người dùng</summary>
    Public Property iData As Byte

#Region "Khai báo đối tượng"
    ''' <summary>
    ''' Holds the header data (ListData, bound through ListBind) and the detail table (DetailData),
    ''' and does allocation, the duplicate check and saving; almost every method here reads or
    ''' writes it.
    ''' </summary>
    Private Property List As FA_clsPreCostAllo = New FA_clsPreCostAllo
    ''' <summary>
    ''' Runs the first save step; ClickSave copies its SessionID into List so both writes share one
    ''' session.
    ''' </summary>
    Private Property Dev As AP.GA_clsEntryDev = New AP.GA_clsEntryDev

#End Region

#Region "Hàm xử lý nội tại "
    ''' <summary>
    ''' Binding dữ liệu
    ''' </summary>
    Private Sub DataBind()
        ' Every header control binds to List.ListBind, so editing or moving the current row
        ' updates them. This runs once after ListLoad and before AlloNew, because Windows Forms
        ' throws if the same property is bound twice.
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
    End Sub

    ''' <summary>
    ''' Nạp dữ liêu cho các ComboBox trên giao diện nhập liệu
    ''' </summary>
    Private Sub ComboLoad()
        ' Only unlocked branches are offered, filtered by this menu's permissions (IsAllow
        ' together with MenuID).
        Dim v_cmbBranch As CL.AD_cmbBranchList = New CL.AD_cmbBranchList
        With v_cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim v_cmbPeriod As CL.AD_cmbPeriodList = New CL.AD_cmbPeriodList
        With v_cmbPeriod
            .Combo = cmbPeriodID
            ' iRange is 0 when JS_IsWelvotro is set and 1 otherwise.
            .iRange = IIf(JS_Common.JS_IsWelvotro, 0, 1)
            .iPeriodic = 1
            .DataLoad()
        End With

        Dim v_cmbiData As CL.AP_cmbSystemList = New CL.AP_cmbSystemList
        With v_cmbiData
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Tạo ID tự động
    ''' </summary>
    Private Sub SetAutoID()
        ' The next number depends on the FE code, document date, data layer and branch, so those
        ' header fields must be filled first; object and bank account are passed empty.
        Dim v_Trans As AP.AD_clsTransAuto = New AP.AD_clsTransAuto
        With v_Trans
            .TransID = "FE"
            .EntryDate = cldDocumentDate.DateTime
            .iData = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = ""
            .BankAcnoID = ""
            .GetNextID()
        End With
        txtDocumentID.Text = v_Trans.NextID
        ' ListWrite follows the new number in the control; BefSave makes the same call before
        ' validating.
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' Kiểm tra lỗi trước khi lưu
    ''' </summary>
    ''' <param name="_Step">0: Kiểm tra tất cả các trường... để thực hiện lưu / 1: Kiểm tra miniium để đưa dữ liệu vào cấu trúc dữ liệu</param>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        ' Old error icons are cleared so only errors from this pass remain.
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = 2
        ' Or (not OrElse) evaluates all four validations, so every empty required control is
        ' marked at once instead of stopping at the first.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or _
        JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Or _
        JS_Funs.JS_ErrorValidate(txtMemo1, "") Or _
        JS_Funs.JS_ErrorValidate(cmbiData, "") Then Return False
        ' Period codes compare as strings, character by character; a period equal to or before
        ' SetupAD.PeriodID0 is rejected.
        If cmbPeriodID.Text <= AP.AP_Shared.SetupAD.PeriodID0 Then
            JS_ActionBar1.MsgSet = "Từ ngày sai"
            Return False
        End If
        ' Step 1 (Add, AutoID) needs only header checks, because detail rows may not exist yet.
        If _Step = 1 Then Return True

        ' Moving focus and calling EndCurrentEdit on both tables commits pending control and grid
        ' edits before rows are counted and cells checked.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.DetailData).EndCurrentEdit()
        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' Grid error marks are reset before IsCheckDetail sets new ones.
        dgvDetail.ErrorReset()
        If Not IsCheckDetail() Then Return False
        ' With auto numbering the number is created only after the detail checks pass. It is then
        ' checked for emptiness and, through ListExists, for duplicates.
        If List.Trans.IsAuto Then SetAutoID()
        If JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then Return False
        If List.ListExists() Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, Windows.Forms.ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Tạo giao dịch mới & đưa con trỏ về dòng mới
    ''' </summary>
    Private Sub AlloNew()
        ' The action bar uses the same binding source as the header controls.
        JS_ActionBar1.DataSource = List.ListBind
        ' The new row gets the session period from JS_Common.JS_PeriodID plus fixed transaction,
        ' app, data layer, closed and system values. EndEdit commits it so the bound controls show
        ' it; Me_Load may then override period, data layer and branch.
        Dim v_Row As DataRow = List.ListAdd()
        With v_Row
            .Item("PeriodID") = JS_Common.JS_PeriodID
            .Item("TransID") = "FE"
            .Item("iApp") = 3
            .Item("iData") = 1
            .Item("iClosed") = 0
            .Item("SysID") = "FC"
            .EndEdit()
        End With
    End Sub

#End Region

#Region "Hàm lưới"
    ''' <summary>
    ''' Column layout comes from the stored grid "FED"; the editing options and column lookups below
    ''' are then applied on top of it.
    ''' </summary>
    Private Sub GridDetail()
        dgCDetail.Dock = DockStyle.Fill
        Dim v_Grid As New Libs.JS_GridLayout
        With v_Grid
            .GridID = "FED"
            .GridView = dgvDetail
            .GridLayout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' TryCast returns Nothing if the column editor is not a JS_ComboX, and that Nothing is
        ' what the loader receives.
        Dim v_cmbProd As Libs.JS_ComboX = TryCast(dgvDetail.Columns("AlloAcctID").ColumnEdit, Libs.JS_ComboX)
        Dim v_cmbProdList As CL.CL_cmbAccountList = New CL.CL_cmbAccountList
        With v_cmbProdList
            .ComboX = v_cmbProd
            ' Allocation accounts are limited to unlocked leaf accounts (IsParent=0) whose
            ' iAccount is 7 or 9.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)))"
            .DataLoad()
        End With

        ' Project, job and cost lookups load the same way, offering only unlocked entries.
        Dim v_cmbProj As Libs.JS_ComboX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, Libs.JS_ComboX)
        Dim v_cmbProjList As CL.CL_cmbProjectList = New CL.CL_cmbProjectList
        With v_cmbProjList
            .ComboX = v_cmbProj
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim v_cmbJob As Libs.JS_ComboX = TryCast(dgvDetail.Columns("JobID").ColumnEdit, Libs.JS_ComboX)
        Dim v_cmbJobList As CL.CL_cmbJobList = New CL.CL_cmbJobList
        With v_cmbJobList
            .ComboX = v_cmbJob
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim v_cmbCost As Libs.JS_ComboX = TryCast(dgvDetail.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        Dim v_cmbCostList As CL.CL_cmbCostList = New CL.CL_cmbCostList
        With v_cmbCostList
            .ComboX = v_cmbCost
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Kiểm tra lỗi lưới
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsCheck As Boolean = True
        ' AcceptChanges and the per-row ClearErrors mean the table's HasErrors below reflects only
        ' errors set in this loop.
        List.DetailData.AcceptChanges()
        With List.DetailData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                ' An account is required on every row; a hidden column is made visible so the
                ' error can be seen.
                If JS_Funs.JS_IsNull(.Rows(i).Item("AlloAcctID"), "").Equals("") Then
                    .Rows(i).SetColumnError("AlloAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("AlloAcctID").Visible = True
                End If

                ' IsProj, IsJob and IsCost are copied from the chosen account in CellValueChanged;
                ' when a flag is above 0 the matching code becomes required.
                If .Rows(i).Item("IsProj") > 0 AndAlso JS_Funs.JS_IsNull(.Rows(i).Item("ProjID"), "").Equals("") Then
                    .Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("ProjID").Visible = True
                End If

                If .Rows(i).Item("IsJob") > 0 AndAlso JS_Funs.JS_IsNull(.Rows(i).Item("JobID"), "").Equals("") Then
                    .Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("JobID").Visible = True
                End If

                If .Rows(i).Item("IsCost") > 0 AndAlso JS_Funs.JS_IsNull(.Rows(i).Item("CostID"), "").Equals("") Then
                    .Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("CostID").Visible = True
                End If

                ' Any row with a cell error also gets a row-level message.
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            ' One flagged row makes the table report errors, so the whole check fails.
            If .HasErrors Then IsCheck = False
        End With

        Return IsCheck
    End Function
#End Region

#Region "Hàm sự kiện lưới"
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Only a change to the account column has an effect. The account is looked up by key in
        ' the combo's data source and its three flags are copied to the row for IsCheckDetail. If
        ' the combo or the account is not found, the method exits and the row keeps its previous
        ' flags.
        Dim v_Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "AlloAcctID"
                Dim v_cmb = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If v_cmb Is Nothing Then Exit Sub
                Dim v_ID As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim v_Data As Object = v_cmb.GetDataSourceRowByKeyValue(v_ID)
                If v_Data Is Nothing Then Exit Sub
                With v_Row
                    .Item("IsProj") = v_Data.Item("IsProj")
                    .Item("IsJob") = v_Data.Item("IsJob")
                    .Item("IsCost") = v_Data.Item("IsCost")
                End With
        End Select
    End Sub
#End Region

#Region "Hàm sự kiện form"

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Each page of tabList is selected, and within each one every page of tabCommon and
        ' tabDetail, last to first, so every page is shown once and index 0 of each ends up
        ' selected.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next

            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '..Duyet menu
        JS_ActionBar1.Info.Trans.DataGet("FE")
        List.Trans = JS_ActionBar1.Info.Trans

        '..Load du lieu len luoi
        GridDetail()

        '..Load du lieu len combo
        ComboLoad()

        ' Save stays disabled until Add produces detail rows.
        iStatus = 2
        JS_ActionBar1.AddEnable = MenuAllow.IsAdd
        JS_ActionBar1.SaveEnable = False
        JS_ActionBar1.CloseEnable = True
        CanClose = True

        '..Load du lieu vao xu ly
        List.ListLoad("WHERE (G.MRowID IS NULL)")

        '..DataBinding
        DataBind()
        ' AlloNew runs after DataBind so the bound controls show the new row.
        AlloNew()
        ' With no period from the caller the AlloNew defaults stay. Otherwise, setting
        ' cmbPeriodID.Text fires cmbPeriodID_TextChanged, which fills date and memos.
        If PeriodID.Equals("") Then Exit Sub
        '..Xét giá trị mặc định
        cmbPeriodID.Text = PeriodID
        cmbiData.Text = iData
        ' The branch is changed only when the caller supplied one.
        If Not BranchID.Equals("") Then cmbBranchID.Text = BranchID
    End Sub

    ''' <summary>
    ''' Writes the period, the document date from the selected period's "Date2" column, and both
    ''' memos into the current row. For a period code X the memos end in ": X". EndEdit pushes the
    ''' values back to the bound controls.
    ''' </summary>
    Private Sub cmbPeriodID_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID.TextChanged
        With List.ListPosition()
            .Item("PeriodID") = cmbPeriodID.Text
            .Item("DocumentDate") = cmbPeriodID.GetColumnValue("Date2")
            .Item("Memo1") = "Phân bổ chi phí trả trước, tháng: " & cmbPeriodID.Text
            .Item("Memo2") = "Cost allocation, Period: " & cmbPeriodID.Text
        End With
        List.ListBind.EndEdit()
    End Sub

    ''' <summary>
    ''' Creating a number needs only the header checks.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If Not BefSave(1) Then Exit Sub
        SetAutoID()

    End Sub

    ''' <summary>
    ''' After the header checks, the selection is passed to List and DetailAllo fills DetailData.
    ''' The grid is rebound and Save is enabled only if at least one row came back.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If Not BefSave(1) Then Exit Sub
        With List
            .IsBranch = chkIsBranch.Checked
            .PeriodID = cmbPeriodID.Text
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.Text
            .DetailAllo()
        End With
        dgCDetail.DataSource = List.DetailData
        JS_ActionBar1.SaveEnable = IIf(List.DetailData.Rows.Count > 0, True, False)
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        '..Check mọi thứ trước khi lưu
        If Not BefSave(0) Then Exit Sub
        ' Dev saves first with an empty MRowID and a new session ID; if it fails, List is never
        ' touched.
        With Dev
            .TransID = "FE"
            .MRowID = ""
            .SessionID = JS_Funs.JS_NewID()
            .iSave = 2
            If Not .DataSave() Then Exit Sub
        End With

        ' Detail, then header, are saved under Dev's session; only when both succeed are the rows
        ' cleared and Save disabled, so the same result cannot be saved twice without another Add.
        With List
            .SessionID = Dev.SessionID
            If Not .DetailSave() Then Exit Sub
            '..Nếu lưu thành công
            If .ListSave() Then
                List.DetailData.Rows.Clear()
                JS_ActionBar1.SaveEnable = False
                With JS_Common.JS_Msg
                    .Msg1 = "Tính và lưu phân bổ chi phí trả trước thành công."
                    .Msg2 = "Allocated success"
                End With
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                cmbPeriodID.Focus()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        '..Xóa lỗi
        JS_Common.JS_ErrorPro.Clear()

        '..Thiết lập dữ liệu cho trạng thái nhập liệu
        With dgvDetail
            ' This turns off the new-row permission GridDetail set, so rows come only from
            ' DetailAllo; any filter and sorting are also cleared.
            .OptionsBehavior.ReadOnly = False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = False
            .OptionsCustomization.AllowSort = False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        ' The data layer stays editable only when SetupAP.IsDual is set.
        If Not JS_Common.SetupAP.IsDual Then cmbiData.Enabled = False

        btnAutoID.Enabled = True
        ' The document number can be typed only when auto numbering is off; focus goes to it,
        ' otherwise to the date.
        txtDocumentID.Enabled = Not List.Trans.IsAuto

        If txtDocumentID.Enabled Then
            txtDocumentID.Focus()
        Else
            cldDocumentDate.Focus()
        End If
    End Sub
#End Region

End Class
