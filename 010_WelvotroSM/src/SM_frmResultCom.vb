' Drives a document-entry screen with a list tab of saved headers and a document tab holding
' header fields and a detail grid, all fed by the List object (ListBind for headers, ItemData for
' detail rows). Load prepares the grids, combos, find bar and bindings, and each search fills List
' and hands ListBind to the list grid and action bar. The shared integer iStatus is the mode: 0
' with no rows, 1 browsing, 2 adding, 3 editing. It decides whether details reload, whether
' picking a policy overwrites dates and memos, and whether the detail grid is editable. Saving
' runs BefSave validation, numbering for new documents, then ItemSave before ListSave, while Calc
' fills the detail rows from the header.
Option Compare Text

#Region "Import"
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.SVR
Imports Welvotro.WM
Imports Welvotro.AP
Imports Welvotro.EV
Imports Welvotro.FR
#End Region

Public Class SM_frmResultCom

#Region "Declare Variables"
    ''' <summary>
    ''' Holds the header and detail data and does the loading, saving, deleting, calculating and
    ''' printing. Every binding made in DataBind points at its ListBind, so the editors follow this
    ''' one instance.
    ''' </summary>
    Private Property List As New SM_clsResultCom
#End Region

#Region "Custom Fuction"
    ''' <summary>
    ''' Applies the layout saved under the menu ID, then turns on checkbox multi-select. ClickPrint
    ''' relies on this to print several checked headers at once.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim pGrid As New Libs.JS_GridLayout
        With pGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Adds a default filter of PeriodID Like the current period before loading the filters saved
    ''' for this menu, then searches once so the list opens already filtered.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim sFind As New JS_Find
        With sFind
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_PeriodID
        End With

        With JS_FindBar1
            .FindDefaultAdd(sFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Fills every lookup editor before DataBind attaches the bindings. Branches exclude locked
    ''' rows; the matrix combo only offers rows with iClosed=0, CalcID not below 'C04', and iApp of
    ''' 3 or more.
    ''' </summary>
    Private Sub ComboLoad()
        Dim cmbBranch As New AD_cmbBranchList
        With cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbSystem As New CL.AP_cmbSystemList
        With cmbSystem
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim cmbMatrix As New SMcmbMatrixCom
        With cmbMatrix
            .Combo = cmbMatrixID
            .Where = " WHERE ((iClosed=0) AND (CalcID>='C04') AND (iApp>=3))"
            .DataLoad()
        End With

        '---------------------------------------------------------------------------------------
        'Tài khoản công nợ
        Dim pcmbDebtAcctID As New CL_cmbAccountList
        ' Debt accounts are rows whose iAccount is 2 or 3, minus any whose AccountID starts with
        ' 3387. JS_Linq2Table turns the filtered rows into the table the combo shows.
        Dim pDebtRows = From row In JS_dtAcct
                        Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) _
                        AndAlso row.Field(Of String)("AccountID").StartsWith("3387") = False
                        Select row
        With pcmbDebtAcctID
            .Combo = cmbDebtAcctID
            .DataSet(JS_Linq2Table(pDebtRows, JS_dtAcct))
        End With

        '---------------------------------------------------------------------------------------
        'Tài khoản chi phí
        Dim pcmbExpAcctID As New CL_cmbAccountList
        ' Expense accounts are only rows with iAccount = 7. BefSave later reads the chosen row's
        ' IsProj, IsJob and IsCost to decide which lookups are required.
        Dim pExpRows = From row In JS_dtAcct
                       Where row.Field(Of Byte)("iAccount") = 7
                       Select row
        With pcmbExpAcctID
            .Combo = cmbExpAcctID
            .DataSet(JS_Linq2Table(pExpRows, JS_dtAcct))
        End With

        '---------------------------------------------------------------------------------------
        'Dự án, hợp đồng
        Dim sProj As New CL_slkProjList
        ' The search lookups get copies of the shared tables, so whatever happens inside one
        ' lookup leaves JS_dtProj, JS_dtJob and JS_dtCost untouched.
        With sProj
            .Search = slkProjID
            .DataSet(JS_dtProj.Copy)
        End With

        '---------------------------------------------------------------------------------------
        'Công việc
        Dim sJob As New CL_slkJobList
        With sJob
            .Search = slkJobID
            .DataSet(JS_dtJob.Copy)
        End With

        '---------------------------------------------------------------------------------------
        'Trung tâm chi phí
        Dim sCost As New CL_slkCostList
        With sCost
            .Search = slkCostID
            .DataSet(JS_dtCost.Copy)
        End With

    End Sub

    ''' <summary>
    ''' Binds each header editor, with formatting on, to a column of the current ListBind row.
    ''' Moving ListBind's position refreshes every editor at once, which also raises txtMRowID and
    ''' cmbMatrixID TextChanged.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbMatrixID.DataBindings.Add(New Binding("Text", List.ListBind, "MatrixID", True))
        txtMComID.DataBindings.Add(New Binding("Text", List.ListBind, "MComID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbExpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "ExpAcctID", True))
        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        slkJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        slkCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))
        chkIsNonePost.DataBindings.Add(New Binding("Checked", List.ListBind, "IsNonePost", True))
    End Sub

    ''' <summary>
    ''' Reloads List with the find bar's WHERE clause and points the grid and action bar at the same
    ''' ListBind, so both share one current row. The list grid's DataSourceChanged handler then
    ''' resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' With IsNonePost checked, the number comes from this menu's own series with data class 0;
    ''' otherwise it comes from the 'GJ' series for the class in cmbiData. Branch and document date
    ''' also go to the generator. ListWrite at the end carries the new number into the header row.
    ''' </summary>
    Private Sub SetAutoID()
        Dim pCode As New AD_clsTransCode
        With pCode
            .TransID = IIf(chkIsNonePost.Checked, MenuAllow.MenuID, "GJ")
            .EntryDate = cldDocumentDate.DateTime
            .DataID = IIf(chkIsNonePost.Checked, 0, cmbiData.Text) 'Tìm theo lớp dữ liệu
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""
            .GetNextID()
        End With
        txtDocumentID.Text = pCode.NextID
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' Switches to the document tab and gives the action bar its context (mode, menu, current
    ''' MRowID, branch, document date) before ActionBarGet. The Bef handlers call this so the bar
    ''' acts on the row shown.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 1 : .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. Step 1 checks the header alone; btnAutoID uses it
    ''' before numbering. Any other step goes on to accounts, attributes, duplicate periods, details
    ''' and, when adding, the document number.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        ' ListWrite first so the row holds what is on screen; iSave tells List which mode the save
        ' runs in.
        List.ListWrite()
        List.iSave = iStatus

        'Kiểm tra thông tin chung
        If cmbiData.JS_ErrorValidate("") = True _
           Or cmbBranchID.JS_ErrorValidate("") = True _
           Or txtMemo1.JS_ErrorValidate("") = True Then
            Return False
        End If

        ' DateDiff counts days from Date2 to the document date. With Date2 on 31 March, a document
        ' dated 30 March gives -1 and is rejected, while 31 March gives 0 and passes.
        If DateAndTime.DateDiff(DateInterval.Day, cldDate2.DateTime, CDate(cldDocumentDate.EditValue)) < 0 Then
            JS_ErrorPro.SetError(cldDocumentDate, "Ngày tính hoa hồng phải sau kỳ tính.")
            Return False
        End If

        ' Date1 may equal Date2. With Date1 on 1 April and Date2 on 31 March the difference is -1,
        ' so the error is shown on Date1.
        If DateAndTime.DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            Return False
        End If

        If _Step = 1 Then
            Return True
        End If

        ' Moving focus and ending the current edit on both tables pushes pending editor and grid
        ' values into the DataTables before the checks and the save read them.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.ItemData).EndCurrentEdit()

        'Kiểm tra thông tin chi tiết
        If cmbDebtAcctID.JS_ErrorValidate("") = True _
            Or cmbExpAcctID.JS_ErrorValidate("") = True Then
            Return False
        End If

        'Kiểm tra thuộc tính
        If cmbExpAcctID.GetColumnValue("IsProj", 0) = 1 Then
            If slkProjID.JS_ErrorValidate("") = True Then Return False
        End If

        If cmbExpAcctID.GetColumnValue("IsJob", 0) = 1 Then
            If slkJobID.JS_ErrorValidate("") = True Then Return False
        End If

        If cmbExpAcctID.GetColumnValue("IsCost", 0) = 1 Then
            If slkCostID.JS_ErrorValidate("") = True Then Return False
        End If

        'Trùng ngày trong chính sách
        If List.ListExists(txtMComID.Text, cldDate1.DateTime, cldDate2.DateTime) Then
            With JS_Common.JS_Msg
                .Msg1 = "Khoản CPBH này đã tính rồi."
                .Msg2 = "Duplicated"
            End With

            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        'Kiểm tra chi tiết
        If IsCheckDetail() = False Then Return False

        ' Only new documents (mode 2) get a number here; edits keep theirs. Numbering comes after
        ' all other checks, and the resulting document number is validated last.
        If iStatus = 2 Then SetAutoID()

        If txtDocumentID.JS_ErrorValidate("") = True Then Return False

        'Đã kiểm tra tất cả
        Return True
    End Function

    ''' <summary>
    ''' Uses its own saved layout under the menu ID plus "I" and allows in-place adding and deleting
    ''' of rows with cell selection. StatusChanged later sets ReadOnly and AllowSort by mode.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill

        Dim pGrid As New Libs.JS_GridLayout
        With pGrid
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .Layout()
        End With

        With dgvItem
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True 'Cho phép chọn nhiều dòng
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown, so binding events raised during Load do not load
    ''' details. Otherwise reloads ItemData for the current header and rebinds the detail grid.
    ''' </summary>
    Private Sub DetailLoad()
        If Me.IsShowed = False Then Exit Sub
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
    End Sub

    ''' <summary>
    ''' Fails with an action-bar message when the grid shows no rows. Otherwise accepts pending
    ''' changes, clears each row's errors and marks rows still reporting errors; the table's
    ''' HasErrors decides the result.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim flag As Boolean = True
        Dim iRow As Integer

        dgvItem.ErrorReset()

        If dgvItem.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With

            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If


        With List.ItemData
            .AcceptChanges()
            For iRow = 0 To .Rows.Count - 1
                .Rows(iRow).ClearErrors()

                'Kiểm tra dòng
                If .Rows(iRow).HasErrors Then
                    .Rows(iRow).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next

            'Gán lỗi
            If .HasErrors Then flag = False
        End With


        Return flag
    End Function
#End Region

#Region "Events Form"
    ''' <summary>
    ''' The loops run from the last page to the first, so each tab control ends on its first page.
    ''' CloseOnOuterClick lets the tools popup close on a click elsewhere.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'Hiển thị tất cả các TabPage nhằm xác định chính xác chiều cao của lưới khi Load màn hình
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i

            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next

            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' List gets the menu ID first. Grids and combos are ready before FindBarLoad runs the first
    ''' search and before DataBind attaches the editors. txtMRowID and txtMComID stay bound but
    ''' zero-width, so they carry IDs without being seen.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        GridList() 'Dạng lưới chung trước
        GridItem() 'Dạng lưới chi tiết
        ComboLoad()
        FindBarLoad()
        DataBind()

        txtMRowID.Width = 0
        txtMComID.Width = 0
    End Sub

    ''' <summary>
    ''' A new current header reloads its details only while browsing and on the document tab. During
    ''' add or edit the details on screen are kept, and on the list tab loading waits until the
    ''' document tab opens.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    ''' <summary>
    ''' The list filter applies only when not adding or editing, so the row being worked on cannot
    ''' be filtered out. Opening the document tab turns the filter off and loads details when
    ''' browsing.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Dim pName As String = tabList.SelectedTabPage.Name

        If pName = pageList.Name Then
            dgvList.ActiveFilterEnabled = (iStatus <= 1)
        ElseIf pName = pageDoc.Name Then
            dgvList.ActiveFilterEnabled = False

            If iStatus > 1 Then Exit Sub
            DetailLoad()
        End If
    End Sub

    ''' <summary>
    ''' Any new list data puts the form in mode 1 if rows exist, else 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' Opening the document tab raises SelectedPageChanged, which loads the clicked header's
    ''' details.
    ''' </summary>
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Picking a policy always copies its MRowID into txtMComID and its name into txtMatrixName.
    ''' Only in mode 2 or 3 does it also overwrite the period dates, with Today as the fallback
    ''' argument, and both memos.
    ''' </summary>
    Private Sub cmbMatrixID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMatrixID.TextChanged
        txtMComID.Text = cmbMatrixID.GetColumnValue("MRowID")
        txtMatrixName.Text = cmbMatrixID.GetColumnValue("Memo1")

        If iStatus <= 1 Then Exit Sub

        cldDate1.DateTime = cmbMatrixID.GetColumnValue("Date1", Today)
        cldDate2.DateTime = cmbMatrixID.GetColumnValue("Date2", Today)
        txtMemo1.Text = cmbMatrixID.GetColumnValue("Memo1")
        txtMemo2.Text = cmbMatrixID.GetColumnValue("Memo2")
    End Sub

    ''' <summary>
    ''' In mode 1 it opens the renumbering dialog for this document in the 'GJ' series and takes
    ''' EntryID2 when confirmed; cmbiData must then hold a number that fits a Byte. In other modes
    ''' it checks the header with BefSave(1) and numbers directly.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        'chưa lưu thì tương tác form chọn Sổ tự tăng
        If iStatus = 1 Then
            Dim frm As New AP_frmReID()
            With frm
                .TransID = "GJ"
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = ""
                .BankAcnoID = ""
                .DataID = CByte(cmbiData.Text)
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = False

                If .ShowDialog = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With

            Exit Sub
        End If

        'Còn lại là tự tăng trực tiếp thử
        If BefSave(1) = False Then Exit Sub
        SetAutoID()
    End Sub

    ''' <summary>
    ''' iStatus becomes 2 before the tab switch, so the tab handler skips loading. The explicit
    ''' DetailLoad then loads details for the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False

        List.ListAdd()
        iStatus = 2

        tabList.SelectedTabPage = pageDoc
        DetailLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A sender Tag of "Deny" cancels. After ListDel succeeds, the row at the position saved before
    ''' the delete is removed and accepted. The same index stays selected unless it was the last:
    ''' deleting index 4 of 5 leaves 4 rows and selects index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            If iStatus = 0 Then
                DetailLoad()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Mode 3 keeps the current row and its details as shown; nothing is reloaded.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        cldDocumentDate.Focus()
    End Sub

    ''' <summary>
    ''' With one or no row checked, or when printing from the document tab, the condition is the
    ''' current MRowID. Otherwise it stays empty and ListPrt gets the grid and the MRowID key
    ''' column. ListPrint runs under the session ID ListPrt returns.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim pCondition As String = ""

        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            pCondition = txtMRowID.Text
        End If

        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, pCondition, "MRowID")
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub


    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Each save gets a fresh session ID. Details are written before the header, and a failed
    ''' ItemSave stops before ListSave. After a successful save the mode returns to 1 and details
    ''' reload.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub

        With List
            .SessionID = JS_NewID()
            If .ItemSave() = False Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adding: the unsaved row at the current position is removed and accepted, leaving mode 1 or 0
    ''' by the rows left. Editing: RejectChanges restores the header table, then ListEdit runs.
    ''' Either way ItemData is reloaded, replacing unsaved detail rows.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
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
                List.ListData.RejectChanges() 'Quay lại trạng thái lúc Begin
                List.ListEdit()
                iStatus = 1
        End Select

        DetailLoad()
    End Sub

    ''' <summary>
    ''' The find bar and list grid are enabled only when CanClose. The detail grid is editable only
    ''' in modes 2 and 3, and its filter and sorting are cleared, so rows show unfiltered in their
    ''' stored order.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup() 'Ẩn bảng tiện ích
        JS_FindBar1.Enabled = CanClose
        dgcList.Enabled = CanClose

        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True

            'Không cho sắp sếp và lọc khi Thêm, Sửa
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 2, 3
                cldDocumentDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The header button toggles the tools popup open or closed.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        'Ẩn hiện box Tools khi click nút
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
        End If
    End Sub


    ''' <summary>
    ''' The grid is rebound to ItemData after the calculation so it shows the computed rows.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        With List
            ' The policy and dates that picking it put in the boxes go into the row that ItemCalc reads.
            .ListWrite()
            .ItemCalc()
            dgcItem.DataSource = .ItemData

        End With
    End Sub
#End Region

End Class
