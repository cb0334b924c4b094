' Provides the entry and browse form for fixed-asset documents with transaction "FA" and system
' "FB". The form has a list grid filled through the find bar, a document page whose header
' controls are bound to the current list row, and an editable detail grid of asset lines with
' their offset accounts. List holds the header and detail data for every method: DataFind loads
' and binds the headers, moving the binding position changes txtMRowID, and that reloads the lines
' through DetailLoad. The action bar events move iStatus between Empty, Read, Add and Edit, and
' StatusChanged re-enables controls after each change. Saving runs BefSave(0), then Dev.DataSave,
' List.DetailSave and List.ListSave in that order under one SessionID.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Public Class FA_frmAssetBal

    ''' <summary>
    ''' List is shared by every handler; it exposes the header binding (ListBind), the header table
    ''' (ListData), the detail table (DetailData) and the transaction settings (Trans).
    ''' </summary>
    Private Property List() As New FA_clsAdjust
    ''' <summary>
    ''' Used only in ClickSave, where it saves first and supplies the SessionID the List saves
    ''' reuse.
    ''' </summary>
    Private Property Dev() As New AP.GA_clsEntryDev
    ''' <summary>
    ''' Applies the stored "FA" layout to the list grid and turns on checkbox row selection, so
    ''' several documents can be checked; ClickPrint reads those checked rows.
    ''' </summary>
    Private Sub GridList()
        Dim _dgv As New Libs.JS_GridLayout

        With _dgv
            .GridID = "FA"
            .GridView = dgvList
            .GridLayout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            ' The base filter always limits the find to FA/FB documents. For non-admins it also
            ' hides rows with iSPC above 1 that another user created. Single quotes in the login
            ' ID are doubled so it stays one SQL literal, e.g. ab'c becomes 'ab''c'.
            .Except = " (G.TransID='FA') AND (G.SysID='FB')"
            If Not Libs.JS_Common.JS_IsAdmin Then
                .Except += " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" & Replace(Libs.JS_Common.JS_LoginID, "'", "''") & "')))"
            End If

            .FindLoad("FA")
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Opens a document requested through MenuAllow.EntryID by replacing the find defaults with
    ''' DocumentID = EntryID and running the find once.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub

        ' While adding or editing, the request is left pending, because running a find here would
        ' reload the list over the unsaved entry.
        If iStatus > Libs.iStatus.Read Then Exit Sub

        Dim _Find As New Libs.JS_Find

        With _Find
            .DataField = "DocumentID"
            .DataFunc = "="
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(_Find)
            .FindLoad("FA")
            .Find()
        End With

        ' Clearing the ID makes later Activated events do nothing until another document is
        ' requested.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Fills the header combos: branches the menu allows that are not locked, unlocked vendors
    ''' only, and three system code lists chosen by their FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        Dim _BranchID As New CL.AD_cmbBranchList
        Dim _ObjectID = New CL.CL_cmbObjectList
        Dim _cmb1 = New CL.AP_cmbSystemList
        Dim _cmb2 = New CL.AP_cmbSystemList
        Dim _cmb3 = New CL.AP_cmbSystemList

        With _BranchID
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1

            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With _ObjectID
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0) AND (IsVendor=1)"
            .DataLoad()
        End With

        With _cmb1
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        With _cmb2
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        With _cmb3
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Binds each header control to the current row of List.ListBind, so navigating the list
    ''' changes every field together. The change to txtMRowID is what triggers reloading the detail
    ''' lines.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub

    ''' <summary>
    ''' Loads headers for the where clause and gives the same ListBind to the list grid and the
    ''' action bar, so both share one position. Setting the grid source raises
    ''' dgvList.DataSourceChanged, which sets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Switches to the document page and passes the current status, transaction, row ID, branch and
    ''' date to the action bar before it acts; it is called before add, edit, delete and save.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = Libs.iRange.Item
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = "FA"
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime

            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Builds the next document number from transaction, date, iData, branch and vendor, with no
    ''' bank account, and places it in txtDocumentID.
    ''' </summary>
    Private Sub SetAutoID()
        Dim _Auto As New AP.AD_clsTransAuto

        With _Auto
            .TransID = "FA"
            .EntryDate = cldDocumentDate.DateTime
            .iData = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
        End With

        txtDocumentID.Text = _Auto.NextID
        ' ListWrite runs after the new number is in the text box, so the number is present when
        ' the header is written.
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' Validates the document in two levels. With _Step 1 it checks only date, branch and iData;
    ''' callers use this level before auto numbering, Excel import and the first detail line. Any
    ''' other step, such as 0 from ClickSave, also runs the full checks and may assign the auto
    ''' number. It returns False at the first failing group.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        Dim _Error As Boolean = False

        ' Or, not OrElse, is used so all three validators run and every failing control gets its
        ' own error mark.
        _Error = Libs.JS_Funs.JS_ErrorValidate(cldDocumentDate, "") Or
                 Libs.JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or
                 Libs.JS_Funs.JS_ErrorValidate(cmbiData, "")

        If _Error Then Return False

        Select Case _Step
            Case 1 : Return True
            Case Else
                ' Moving focus makes the control being edited validate and push its value;
                ' EndCurrentEdit then commits pending header and detail edits before they are
                ' checked.
                txtMemo2.Focus()
                BindingContext(List.ListData).EndCurrentEdit()
                BindingContext(List.DetailData).EndCurrentEdit()

                If Libs.JS_Funs.JS_ErrorValidate(txtMemo1, "") Then Return False

                ' Counts as "no detail" when the grid is empty or holds only the blank entry row,
                ' i.e. one row whose AssetID is "".
                If dgvDetail.RowCount <= 0 OrElse (List.DetailData.Rows.Count = 1 AndAlso List.DetailData.Rows(0).Item("AssetID").Equals("")) Then
                    With Libs.JS_Common.JS_Msg
                        .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                        .Msg2 = "Please input detail"
                    End With

                    JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg

                    Return False
                End If
                dgvDetail.ErrorReset()
                If Not IsCheckDetail() Then Return False

                ' Only new documents of an auto-numbered transaction get a number here; edited
                ' documents keep theirs.
                If List.Trans.IsAuto AndAlso iStatus = Libs.iStatus.Add Then
                    SetAutoID()
                End If

                If Libs.JS_Funs.JS_ErrorValidate(txtDocumentID, "") Then Return False

                ' A duplicate document number is shown as an error icon on txtDocumentID instead
                ' of a message.
                If List.ListExists() Then
                    Libs.JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
                    Libs.JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                    Return False
                End If
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Sets up the detail grid for in-place editing with add/delete and cell selection, with
    ''' sorting off at first; StatusChanged later ties AllowSort to CanClose. It then loads the
    ''' lookup list behind each editable combo column.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim _dgv As New Libs.JS_GridLayout

        With _dgv
            .GridID = "FAD"
            .GridView = dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' -- Combo: Account FA --
        Dim _OffFaAcctID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("OffFaAcctID").ColumnEdit, Libs.JS_ComboX)
        ' The TryCast result is Nothing if the column editor is not a JS_ComboX.
        Dim _cmb1 As New CL.CL_cmbAccountList
        With _cmb1
            .ComboX = _OffFaAcctID
            ' Offers only unlocked leaf accounts whose iAccount is 7 or 9; the depreciation offset
            ' below uses the same filter.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)))"
            .DataLoad()
        End With

        ' -- Combo: Account Dep --
        Dim _OffDepAcctID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("OffDepAcctID").ColumnEdit, Libs.JS_ComboX)
        Dim _cmb2 As New CL.CL_cmbAccountList
        With _cmb2
            .ComboX = _OffDepAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)))"
            .DataLoad()
        End With

        ' -- Combo: Asset --
        Dim _AssetID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("AssetID").ColumnEdit, Libs.JS_ComboX)
        Dim _cmb6 As New FA_cmbAssetList
        With _cmb6
            .ComboX = _AssetID
            ' Limits the asset list to assets whose F.BranchID3 is not empty.
            .Where = " WHERE (F.BranchID3<>'')"
            .DataLoad()
        End With

        ' -- Combo: Project --
        Dim _ProjID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, Libs.JS_ComboX)
        Dim _cmb3 As New CL.CL_cmbProjectList
        With _cmb3
            .ComboX = _ProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' -- Combo: Job --
        Dim _JobID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("JobID").ColumnEdit, Libs.JS_ComboX)
        Dim _cmb4 As New CL.CL_cmbJobList
        With _cmb4
            .ComboX = _JobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' -- Combo: Cost --
        Dim _CostID As Libs.JS_ComboX = TryCast(dgvDetail.Columns("CostID").ColumnEdit, Libs.JS_ComboX)
        Dim _cmb5 As New CL.CL_cmbCostList
        With _cmb5
            .ComboX = _CostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown, so binding changes during Load do not query
    ''' details. It rebinds the grid to DetailData after each load.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' Keeps exactly one blank entry row at the end of the grid while adding or editing. Nothing is
    ''' added if the focus is above the last row, or if the focused last row already has no AssetID.
    ''' Example: three filled rows with focus on handle 2 means a new row from DetailNew is
    ''' appended; with focus on handle 1 nothing happens.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= Libs.iStatus.Read Then Exit Sub
        If List.DetailData Is Nothing Then Exit Sub

        Dim _Row As DataRow

        ' AcceptChanges commits pending row states, and the total summary is refreshed before the
        ' row count is inspected.
        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary()

        If dgvDetail.RowCount > 0 Then
            If dgvDetail.FocusedRowHandle < dgvDetail.RowCount - 1 Then
                Exit Sub
            Else
                _Row = dgvDetail.GetFocusedDataRow()
                If _Row("AssetID").Equals("") Then
                    Exit Sub
                End If
            End If
        End If

        _Row = List.DetailNew()
    End Sub

    ''' <summary>
    ''' Marks missing required cells row by row and returns False if any row ends with errors. A
    ''' blank AssetID on the last row is the entry row, so Continue For skips every other check for
    ''' it; on any other row it is an error and checking goes on. A hidden column that gets an error
    ''' is made visible so the error can be seen.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        ' True: không có lỗi
        ' False: có lỗi

        Dim _Return As Boolean = True

        List.DetailData.AcceptChanges()

        With List.DetailData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                If .Rows(i)("AssetID").Equals("") Then
                    If i = .Rows.Count - 1 Then
                        Continue For
                    Else
                        .Rows(i).SetColumnError("AssetID", "Ô (Cell) này bắt buộc nhập.")
                    End If
                End If

                If .Rows(i)("OffFaAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffFaAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("OffFaAcctID").Visible = True
                End If

                If .Rows(i)("OffDepAcctID").Equals("") Then
                    .Rows(i).SetColumnError("OffDepAcctID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("OffDepAcctID").Visible = True
                End If

                ' Project is required when either offset account flags it, using the flags
                ' CellValueChanged copied into IsProj1 and IsProj2. Example: IsProj1 = 1, IsProj2
                ' = 0 and an empty ProjID marks ProjID. Job and cost follow the same pattern
                ' below.
                If (.Rows(i)("IsProj1") > 0 OrElse .Rows(i)("IsProj2") > 0) AndAlso Libs.JS_Funs.JS_IsNull(.Rows(i)("ProjID"), "").Equals("") Then
                    .Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("ProjID").Visible = True
                End If

                If (.Rows(i)("IsJob1") > 0 OrElse .Rows(i)("IsJob2") > 0) AndAlso Libs.JS_Funs.JS_IsNull(.Rows(i)("JobID"), "").Equals("") Then
                    .Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("JobID").Visible = True
                End If

                If (.Rows(i)("IsCost1") > 0 OrElse .Rows(i)("IsCost2") > 0) AndAlso Libs.JS_Funs.JS_IsNull(.Rows(i)("CostID"), "").Equals("") Then
                    .Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("CostID").Visible = True
                End If

                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
            If .HasErrors Then _Return = False
        End With

        Return _Return
    End Function

    ''' <summary>
    ''' Fills dependent cells after a lookup column changes, only in Add or Edit.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= Libs.iStatus.Read Then Exit Sub

        Dim _Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Dim _Field As String = e.Column.Name

        Select Case _Field
            Case "AssetID", "OffFaAcctID", "OffDepAcctID"
                Dim _Combo As Libs.JS_ComboX

                ' The typed or picked value is looked up in the combo's data source; if it is not
                ' found, the row is left unchanged.
                _Combo = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, Libs.JS_ComboX)
                If _Combo Is Nothing Then Exit Sub

                Dim _EditValue As String = Convert.ToString(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim _Item As Object = _Combo.GetDataSourceRowByKeyValue(_EditValue)
                If _Item Is Nothing Then Exit Sub

                Select Case e.Column.Name
                    Case "AssetID"
                        With _Row
                            ' Copies the asset's card, name, depreciation date and its asset and
                            ' depreciation accounts into the line. DetailAddRow then appends a new
                            ' blank row once the last row gets an asset.
                            .Item("CardID") = _Item.Item("CardID")
                            .Item("AssetName") = _Item.Item("AssetName1")
                            .Item("DepDate") = _Item.Item("DepDate")
                            .Item("FaAcctID") = _Item.Item("FaAcctID")
                            .Item("DepAcctID") = _Item.Item("DepAcctID")
                        End With
                        DetailAddRow()

                    Case "OffFaAcctID"
                        With _Row
                            ' The offset asset account's job, cost and project flags go into set 1
                            ' and the offset depreciation account's flags into set 2;
                            ' IsCheckDetail reads both sets.
                            .Item("IsJob1") = _Item.Item("IsJob")
                            .Item("IsCost1") = _Item.Item("IsCost")
                            .Item("IsProj1") = _Item.Item("IsProj")
                        End With

                    Case "OffDepAcctID"
                        With _Row
                            .Item("IsJob2") = _Item.Item("IsJob")
                            .Item("IsCost2") = _Item.Item("IsCost")
                            .Item("IsProj2") = _Item.Item("IsProj")
                        End With
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Blanks RowID on the copied line so it does not carry the source line's RowID; the Copy menu
    ''' does the same for every line.
    ''' </summary>
    Private Sub dgvDetail_RowCopied(sender As Object, e As EventArgs) Handles dgvDetail.RowCopied
        Dim _RowCopied As DataRow = TryCast(sender, DataRow)

        _RowCopied("RowID") = ""
    End Sub

    ''' <summary>
    ''' Focus changes made while the mouse is moving are ignored; any other focus change may append
    ''' the blank entry row.
    ''' </summary>
    Private Sub dgvDetail_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
        If dgvDetail.MouseMoving Then Exit Sub
        DetailAddRow()
    End Sub

    ''' <summary>
    ''' Creates the first line when an empty grid is clicked in Add or Edit, but only after the
    ''' basic header checks pass.
    ''' </summary>
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        If iStatus <= Libs.iStatus.Read Then Exit Sub
        If dgvDetail.RowCount > 0 Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        DetailAddRow()
    End Sub

    ''' <summary>
    ''' Runs on every activation, so a document requested through the menu is opened when the form
    ''' comes to the front.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects every page of the three tab controls in turn, which makes each page create its
        ' controls. The loops run backwards, so each control ends on page 0.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next

        ' Opening and closing the flyout once makes it build its contents before the user first
        ' opens it.
        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The transaction settings are loaded first and shared with List, so List.Trans.IsAuto is
        ' ready before any add or save.
        JS_ActionBar1.Info.Trans.DataGet("FA")
        List.Trans = JS_ActionBar1.Info.Trans

        ' EntryBarLoad runs before the grids and combos are set up; the find bar runs its first
        ' find before DataBind attaches the header controls. DetailLoad does nothing during Load
        ' because the form is not yet shown.
        EntryBarLoad()
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' Adds a Copy item under the Add button; MenuClick handles it through the "Copy" tag.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' Zero width hides the row ID box, but it stays bound, so its TextChanged still fires on
        ' navigation.
        txtMRowID.Width = 0
    End Sub

    ''' <summary>
    ''' MRowID changes whenever the list position moves. Details are reloaded only in Read or Empty
    ''' and only while the document page is visible; otherwise loading waits for the page switch.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > Libs.iStatus.Read Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        DetailLoad()
    End Sub

    ''' <summary>
    ''' The list filter is active only when not adding or editing. Opening the document page turns
    ''' it off and, when reading, reloads the lines for the current row.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = If(iStatus <= Libs.iStatus.Read, True, False)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > Libs.iStatus.Read Then Exit Sub
                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets iStatus to Read if the load returned rows and to Empty if it returned none.
        iStatus = IIf(List.ListCount() > 0, Libs.iStatus.Read, Libs.iStatus.Empty)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' The button does nothing in Read; otherwise the basic header checks must pass before a number
    ''' is generated.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = Libs.iStatus.Read Then Exit Sub
        If Not BefSave(1) Then Exit Sub
        SetAutoID()
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' Header buttons work only in Read. "Task" opens the task panel for the current document;
        ' any other tag toggles the entry flyout and reloads it for the current branch and row
        ' when it opens.
        If iStatus <> Libs.iStatus.Read Then Exit Sub

        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim Info As New AP.AP_clsTasks

                With Info
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With

                AP.Func.AP_ShowTaskPanel(Info)
            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()
                    EntryBar.MenuID = "FA"
                    EntryBar.BranchID = cmbBranchID.Text
                    EntryBar.MRowID = txtMRowID.Text

                    EntryBar.DataLoad()
                End If
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The new header row gets SysID "FB", so it matches the find bar's base filter.
        Dim _Row As DataRow = List.ListAdd()
        _Row("SysID") = "FB"
        iStatus = Libs.iStatus.Add

        ' DetailLoad runs after the status becomes Add, so the grid is bound to the new row's
        ' lines.
        DetailLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A "Deny" tag means the action bar refused the delete, so nothing changes.
        If sender.Tag.Equals("Deny") Then
            Exit Sub
        End If

        If List.ListDel() Then
            ' After a successful delete, the row at the old position is removed and the position
            ' is restored. Example: five rows with position 4 deleted leaves four, and 4 >= 4
            ' moves to the last row (3). If no rows remain, nothing moves, so details are reloaded
            ' directly.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount() > 0, Libs.iStatus.Read, Libs.iStatus.Empty)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If

            If iStatus = Libs.iStatus.Empty Then
                DetailLoad()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Enters Edit only when the action bar did not deny it.
        If sender.Tag.Equals("Deny") Then
            Exit Sub
        Else
            iStatus = Libs.iStatus.Edit
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim _SessionID As String = ""

        ' With more than one checked row and the document page not showing, the session ID stays
        ' "", so ListPrt gets the grid's selection. Otherwise it gets the current document's
        ' MRowID.
        If dgvList.GetSelectedRows.Count > 1 AndAlso Not tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
        Else
            _SessionID = txtMRowID.Text
        End If

        List.SessionID = AP.Func.ListPrt("FA", dgvList, _SessionID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A failing step leaves iStatus unchanged, so the user stays in Add or Edit. The document
    ''' returns to Read and reloads its lines only after the header save succeeds.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With Dev
            ' A new session ID is made for each save and reused by the List saves below.
            .SessionID = Libs.JS_Funs.JS_NewID()
            .TransID = "FA"
            .MRowID = txtMRowID.Text
            .iSave = iStatus

            If Not .DataSave() Then Exit Sub
        End With

        With List
            .SessionID = Dev.SessionID

            If Not .DetailSave() Then
                Exit Sub
            End If

            If .ListSave() Then
                iStatus = Libs.iStatus.Read

                DetailLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In Add the row at the current position is dropped. The count is taken before removal, so
        ' one row (only the new one) means Empty and more means Read. In Edit the header changes
        ' are rejected and ListEdit runs.
        Select Case iStatus
            Case Libs.iStatus.Add
                If List.ListCount() > 1 Then
                    iStatus = Libs.iStatus.Read
                Else
                    iStatus = Libs.iStatus.Empty
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case Libs.iStatus.Edit
                iStatus = Libs.iStatus.Read

                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' Returning to PositionOld reloads details through txtMRowID; when the position is already
        ' there no change event fires, so DetailLoad is called directly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' Runs after each status change: it clears error marks and closes both flyouts. The list grid,
    ''' find bar and detail sorting are enabled only when CanClose. iData is locked unless the AP
    ''' setup is dual. The detail grid is read-only outside Add and Edit, and its filter and sorting
    ''' are cleared.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        FlyoutPanel.HidePopup()

        dgcList.Enabled = CanClose
        btnAutoID.Enabled = False
        JS_FindBar1.Enabled = CanClose

        If Not Libs.JS_Common.SetupAP.IsDual Then cmbiData.Enabled = False

        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > Libs.iStatus.Read, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case Libs.iStatus.Read
                ' In Read the auto-number button follows the branch's IsEdit column.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case Libs.iStatus.Add
                tabList.SelectedTabPage = pageDoc

                btnAutoID.Enabled = True
                ' Manual numbering is allowed only when the transaction is not auto-numbered;
                ' focus goes to the number box or, if it is disabled, to the date.
                txtDocumentID.Enabled = Not List.Trans.IsAuto

                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case Libs.iStatus.Edit
                tabList.SelectedTabPage = pageDoc

                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Copy works only from Read. ListCopy duplicates the current document as a new one; each
        ' line's RowID is blanked and EndEdit commits the change.
        Select Case Sender.Tag
            Case "Copy"
                If iStatus <> Libs.iStatus.Read Then Exit Sub

                tabList.SelectedTabPage = pageDoc

                iStatus = Libs.iStatus.Add
                List.ListCopy()

                For i As Integer = 0 To List.DetailData.Rows.Count - 1
                    List.DetailData.Rows(i)("RowID") = ""
                    List.DetailData.Rows(i).EndEdit()
                Next

        End Select
    End Sub

    ''' <summary>
    ''' The flyout and the entry bar are created in code; EntryBarLoad places the bar inside the
    ''' flyout.
    ''' </summary>
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP.AP_EntryBar

    ''' <summary>
    ''' Docks the entry bar into a flyout anchored below tabList and hooks its events. Once the form
    ''' has been shown, the flyout closes when the user clicks outside it.
    ''' </summary>
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = System.Windows.Forms.DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With

        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    ''' <summary>
    ''' While an entry-bar button action runs, outside clicks do not close the flyout;
    ''' ButtonAftClick turns this back on.
    ''' </summary>
    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub

    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Copies the entry bar's closed and approval codes into the bound combos, then EndEdit writes
    ''' them into the current header row.
    ''' </summary>
    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub

    ''' <summary>
    ''' Toggles the tools flyout; Excel import is enabled only in Add or Edit.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnExcel.Enabled = iStatus > Libs.iStatus.Read
        End If
    End Sub

    ''' <summary>
    ''' Imports detail lines from Excel into the open document, using a template named after the
    ''' menu ID with ".xlsx" appended. The tools flyout stays open while the dialog shows and closes
    ''' on outside clicks again at the end.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then
            Exit Sub
        End If

        flpTools.Options.CloseOnOuterClick = False

        Dim fExcel As Libs.AP_ImportExcel

        fExcel = New Libs.AP_ImportExcel

        With fExcel
            .Excel = MenuAllow.MenuID & ".xlsx"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Any error during import jumps to L0. A successful import also reaches L0 with
                ' Err.Number 0, so the wait form is always closed and a message appears only on
                ' failure.
                On Error GoTo L0
                Libs.JS_Funs.JS_WaitFormShow()
                List.Detail_Excel()
                dgcDetail.DataSource = List.DetailData
                flpTools.HidePopup()

L0:
                Libs.JS_Funs.JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            End If
            .Dispose()
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
End Class
