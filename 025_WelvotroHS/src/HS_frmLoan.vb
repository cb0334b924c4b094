' Lists loan documents in a master grid and edits one document's header fields and its detail rows
' of employee loans. On load, the form sets up both grids, the combos and the find bar, and binds
' the header controls to List.ListBind. The find bar's initial search reaches DataFind, which
' fills List and sets iStatus. iStatus is 0 when there are no rows, 1 when browsing, 2 when adding
' or copying, and 3 when editing. Action bar handlers check input through BefSave and save through
' List.DetailSave and then List.ListSave. Detail rows are reloaded whenever the current master row
' changes while browsing on the document page.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.AD
Imports Welvotro.HR
Public Class HS_frmLoan
    Inherits JS_Form
    ''' <summary>
    ''' Holds the master table and its binding source (ListData/ListBind) and the detail table
    ''' (DetailData); every grid, bound control and save or print call goes through this one
    ''' instance.
    ''' </summary>
    Private Property List As HS_clsLoan = New HS_clsLoan()

#Region "Grid"
    ''' <summary>
    ''' The layout is stored under the menu ID. Checkbox row selection lets the print handler pass
    ''' several selected master rows to ListPrt.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim JS_GridLayout1 As New JS_GridLayout
        With JS_GridLayout1
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.[True]
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Sets the default filter to the current period. For non-admins, the Except clause drops rows
    ''' where A.iSPC is above 1 and the creator is another login. Single quotes in the login are
    ''' doubled so that a login containing an apostrophe stays inside the SQL literal. The closing
    ''' Find() runs the first search, which arrives in DataFind through FindClick.
    ''' </summary>
    Private Sub FindBarLoad()
        '-Set default filter
        Dim JS_Find1 As New JS_Find
        With JS_Find1
            .DataField = "PeriodID"
            .DataFunc = "Like"          'Like or =
            .DataValue = JS_PeriodID
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(JS_Find1)
            If JS_IsAdmin = False Then
                .Except = "(NOT ((A.iSPC>1) AND (H.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            End If
            .IsLockNoneFind = False

            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
#End Region

#Region "Combo"
    ''' <summary>
    ''' The branch list excludes locked branches, and the allowance list shows only unlocked
    ''' allowances whose CalcID is C49.
    ''' </summary>
    Private Sub ComboLoad()
        Dim JS_cmbDeparts As New CL.AD_cmbDepartList
        With JS_cmbDeparts
            .Combo = cmbDepartID
            .IsAllow = True
            .DataLoad()
        End With

        Dim JS_cmbBranchs As New AD_cmbBranchList
        With JS_cmbBranchs
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2   'TomTat, phuc vu Security
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim JS_cmbPeriods As New AD_cmbPeriodList
        With JS_cmbPeriods
            .Combo = cmbPeriodID
            .iRange = 0         'Tat ca
            .iPeriodic = 1      'Hien thi theo dinh ky
            .DataLoad()
        End With

        Dim JS_cmbAllowances As New HR_cmbAllowance
        With JS_cmbAllowances
            .Combo = cmbAllowanceID
            .Where = "WHERE ((IsLocked=0) AND (CalcID='C49'))"
            .DataLoad()
        End With
    End Sub
#End Region
#Region "DataSource Binding"
    ''' <summary>
    ''' Every binding uses ListBind, so moving its position refreshes all these controls at once.
    ''' The change to txtMRowID then triggers the detail reload.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cmbAllowanceID.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceID", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    ''' <summary>
    ''' Assigning the grid's DataSource raises dgvList_DataSourceChanged, which resets iStatus to 0
    ''' or 1 from the loaded row count.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DetailLoad()
        ' Returns early until IsShowed is set, so nothing is loaded while Load is still binding
        ' controls.
        If IsShowed = False Then Return
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData

    End Sub

    ''' <summary>
    ''' _Step 1 runs only the header checks, for delete, edit, employee selection and Excel import.
    ''' _Step 0 also requires valid detail rows before saving.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.iSave = iStatus
        List.ListWrite()
        ' Or (not OrElse) evaluates all four checks, so every empty combo is flagged at once
        ' rather than only the first one.
        If JS_ErrorValidate(cmbBranchID, "") _
            Or JS_ErrorValidate(cmbDepartID, "") _
            Or JS_ErrorValidate(cmbAllowanceID, "") _
            Or JS_ErrorValidate(cmbPeriodID, "") _
            Then Return False
        If JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Return False
        If _Step = 1 Then Return True

        ' Moving focus away from the detail grid commits any cell still being edited. The
        ' EndCurrentEdit calls then commit pending edits on both tables before the rows are
        ' counted.
        txtMemo2.Focus()

        List.ListWrite()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.DetailData).EndCurrentEdit()
        ' A document with no detail rows is rejected, and a bilingual message is shown through the
        ' action bar.
        If dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        If IsCheckDetail() = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The layout ID gets the suffix "D" so that the detail grid's layout is stored separately from
    ''' the list grid's.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim JS_GridLayout1 As New JS_GridLayout
        With JS_GridLayout1
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.[True]
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.[True]
            .OptionsBehavior.EditingMode = Views.Grid.GridEditingMode.Inplace      'Set Grid Edit sau khi thay đổi Readonly/Edit
            .OptionsBehavior.EditorShowMode = EditorShowMode.[Default]
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        ' TryCast yields Nothing if the PeriodID1 column editor is not a JS_ComboX.
        Dim txtPeriodID As JS_ComboX = TryCast(dgvDetail.Columns("PeriodID1").ColumnEdit, JS_ComboX)
        Dim JS_cmbPeriods1 As New AD_cmbPeriodList
        With JS_cmbPeriods1
            .ComboX = txtPeriodID
            .iRange = 0         'Tat ca
            .iPeriodic = 1      'Hien thi theo dinh ky
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Rule for each row: LoanAmt and PayAmt must be greater than 0 and PeriodID1 must not be
    ''' empty. A failing column is made visible so its error mark can be seen. Example: LoanAmt 0
    ''' with PayAmt 500 flags only LoanAmt, sets the row error, makes DetailData.HasErrors true, and
    ''' returns False.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True
        dgvDetail.ErrorReset()
        List.DetailData.AcceptChanges()
        For Each dtr As DataRow In List.DetailData.Rows
            With dtr
                .ClearErrors()
                If .Item("LoanAmt") <= 0 Then
                    .SetColumnError("LoanAmt", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("LoanAmt").Visible = True

                End If
                If .Item("PayAmt") <= 0 Then
                    .SetColumnError("PayAmt", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("PayAmt").Visible = True

                End If
                If .Item("PeriodID1").Equals("") Then
                    .SetColumnError("PeriodID1", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("PeriodID1").Visible = True

                End If

                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next

        If List.DetailData.HasErrors Then IsCheckDetail = False
    End Function

#End Region

#Region "Control"
    ''' <summary>
    ''' Selects every page of each tab control once, in reverse order, so each control ends on its
    ''' first page. The For bounds are evaluated when each loop starts, so reusing iCount inside
    ''' does not change the outer loop's count.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim iCount As Integer

        iCount = tabList.TabPages.Count - 1
        For i As Integer = iCount To 0 Step -1
            tabList.SelectedTabPageIndex = i

            iCount = tabCommon.TabPages.Count - 1
            For j As Integer = iCount To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next

            iCount = tabDetail.TabPages.Count - 1
            For j As Integer = iCount To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
    End Sub
    ''' <summary>
    ''' MenuID is set first because the grid layouts, the find bar and List all use it. DataBind
    ''' runs after FindBarLoad, so the controls are bound once the first search has filled ListBind.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()

        DataBind()
        ' A zero width hides the ID box while keeping its binding and its TextChanged handler,
        ' which drives the detail reload.
        txtMRowID.Width = 0

        ' Adds a Copy entry under the Add button, handled by JS_ActionBar1_MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2) 'Chuyển phương thức nhập.
    End Sub

    ''' <summary>
    ''' Reloads details only while browsing and only on the document page, so rows being entered in
    ''' add or edit mode are not replaced.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If Not (tabList.SelectedTabPage Is pageDoc) Then Return
        DetailLoad()
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter is turned off during add or edit and whenever the document page
                ' is shown.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub


    ''' <summary>
    ''' Choosing a department fills the branch from that department's BranchID column.
    ''' </summary>
    Private Sub cmbDepartID_TextChanged(sender As Object, e As EventArgs) Handles cmbDepartID.TextChanged
        cmbBranchID.Text = cmbDepartID.GetColumnValue("BranchID")
    End Sub
#End Region

#Region "ActionBar"

    ''' <summary>
    ''' Switches to the document page and fills the action bar's info with the mode, IDs and branch.
    ''' The document date is the selected period's Date2 value, and CDate throws if that value
    ''' cannot convert.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            With .Info
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .DocumentDate = CDate(cmbPeriodID.GetColumnValue("Date2"))     'Hien thi ky luong
            End With
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Turns the filter off, adds a new master row and enters add mode (2). It then reloads details
    ''' for the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2

        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If BefSave(1) = False Then Return
        SetActionBar()
    End Sub
    ''' <summary>
    ''' A Tag of "Deny" stops the delete. After the stored delete succeeds, the row is removed and
    ''' AcceptChanges keeps the removal from staying pending. Example: with 5 rows, deleting index 4
    ''' leaves 4 rows, and since 4 &lt; 4 is false, MoveLast selects index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Return
        If List.ListDel() = False Then Return
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
        ' With no rows left there is no position change, so details are reloaded explicitly.
        If iStatus = 0 Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If BefSave(1) = False Then Return
        SetActionBar()

    End Sub
    ''' <summary>
    ''' A Tag of "Deny" blocks the edit. Otherwise the handler switches to the document page and
    ''' enters edit mode (3).
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        Dim dtr As DataRow = List.ListPosition()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        ' With one or no selected rows, or on the document page, only the current document is
        ' printed. Otherwise MRowID stays empty and ListPrt works from the selected grid rows,
        ' returning the session used by ListPrint.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            MRowID = txtMRowID.Text
        End If
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Runs all checks, then saves details under a fresh SessionID before the header. If the detail
    ''' save fails, the header is not saved. After a successful header save, the form returns to
    ''' browse mode and reloads details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Return
        With List
            .SessionID = JS_NewID()
            If .DetailSave() = False Then Return
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' In add mode, the unsaved new row is removed. In edit mode, RejectChanges restores the
    ''' original values.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo

        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then iStatus = 0 Else iStatus = 1
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' If the position did not move, no binding change fires, so details are reloaded directly.
        ' Otherwise setting the position triggers the reload through txtMRowID.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If

    End Sub
    ''' <summary>
    ''' The list grid and find bar are enabled only when CanClose is true. The detail grid is
    ''' editable only when iStatus is above 1, and direct row adding is off, so rows come from
    ''' employee selection or Excel import. Any detail filter and sort are cleared.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        dgcList.Enabled = CanClose
        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DefaultBoolean.[False]
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        JS_FindBar1.Enabled = CanClose
        Select Case iStatus
            Case 1

            Case 2, 3
                cmbDepartID.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Menu items are told apart by their Tag, and "Copy" is the only one handled.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim _Select As Object = Sender.Tag

        If _Select = "Copy" Then Copy()

    End Sub

    ''' <summary>
    ''' The N key here is the Ctrl+N copy shortcut shown on the Copy menu item.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copying needs Add to be enabled and the form to be in browse mode. ListCopy creates the new
    ''' row in add mode.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Return
        If iStatus <> 1 Then Return

        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

    ''' <summary>
    ''' The "Tool" header button toggles the tools popup. Its Excel and Select buttons are enabled
    ''' only in add or edit mode.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Dim _Select As Object = (CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton)).Tag

        If _Select = "Tool" Then
            flpTools.Options.CloseOnHidingOwner = False
            flpTools.Options.CloseOnOuterClick = True
            If flpTools.IsPopupOpen Then
                flpTools.HidePopup()
            Else
                flpTools.ShowPopup()

                btnExcel.Enabled = iStatus > 1
                btnSelect.Enabled = iStatus > 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The popup is kept open while the employee dialog is shown. Each chosen employee becomes a
    ''' new detail row with only the employee fields filled, so amounts and period must be entered
    ''' before saving.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If BefSave(1) = False Then Return
        flpTools.Options.CloseOnOuterClick = False
        Dim JS_frmEmpMulti1 As New HR_frmEmpMulti
        With JS_frmEmpMulti1
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = cmbDepartID.Text
            If .ShowDialog() = DialogResult.OK Then
                Dim dtr As DataRow
                For i As Integer = 0 To .Listed.Count - 1
                    dtr = List.DetailNew()
                    dtr("EmpRowID") = .Listed(i).EmpRowID
                    dtr("EmpID") = .Listed(i).EmpID
                    dtr("EmpName") = .Listed(i).EmpName
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub


    ''' <summary>
    ''' The import template name is the menu ID followed by "E.xlsx". Detail_Excel refills
    ''' DetailData, which is then rebound to the grid while the wait form is shown.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Return
        flpTools.Options.CloseOnOuterClick = False

        Dim JS_ImportExcel1 As New AP_ImportExcel
        With JS_ImportExcel1
            .Excel = MenuAllow.MenuID & "E.xlsx"

            If .ShowDialog() = DialogResult.OK Then
                JS_WaitFormShow()
                List.Detail_Excel()
                dgcDetail.DataSource = List.DetailData
                JS_WaitFormClose()
            End If
        End With
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True


    End Sub
End Class
