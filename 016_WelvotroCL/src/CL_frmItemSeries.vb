' Maintains item series records: one CL_clsItemSeries list feeds the grid, the action bar and the
' edit controls through its shared ListBind, so the row selected in the grid is the row being
' edited. iStatus holds the form's mode: 0 when the list is empty, 1 for browsing, 2 for add or
' copy, and 3 for edit. Toolbar events change iStatus, and StatusChanged then enables or locks the
' grid, the find bar and the ID controls. Load must run GridList before DataBind, because DataBind
' ends by calling the find bar's Find once the combos are filled. Excel imports, bulk updates and
' mapping run from the find bar menu and the popup tool panel.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.FR

Public Class CL_frmItemSeries
#Region " Khai bao bien "
    ''' <summary>
    ''' The one list object behind every handler, and ListBind is the binding source that the grid,
    ''' the action bar and the text boxes all share.
    ''' </summary>
    Private WithEvents List As New CL_clsItemSeries
#End Region

#Region " Ham Private "
    ''' <summary>
    ''' Thiet lap cac thuoc tinh va du lieu cho Grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GridList()
        '  Thiet lap cac thuoc tinh va du lieu cho Grid
        Dim GridLayout1 As New JS_GridLayout
        ' The grid layout is keyed by the menu ID, so each menu keeps its own column setup.
        With GridLayout1
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        Dim ListItem As New CL_cmbItemGrp
        With ListItem
            .Combo = cmbItemGrpID
            ' Only unlocked groups and units are offered, so a locked value cannot be picked for a
            ' new series.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim CL_ItemUm_MM As New CL_cmbItemUM
        With CL_ItemUm_MM
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Get and Set Data for Grid
    ''' </summary>
    ''' <param name="_Where"></param>
    ''' <remarks></remarks>
    Private Sub DataFind(ByVal _Where As String)
        ' Reloads with the find bar's filter and then rebinds the grid and the action bar to the
        ' same ListBind, which keeps navigation and position tracking in step.
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Thiet lap du lieu cho cac control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            ' The Excel file name comes from the menu ID, so menu ID "CL01" gives "CL01.xlsx".
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        ' Khai bao cac control de Update du lieu
        txtSeriesID.DataBindings.Add("Text", List.ListBind, "SeriesID", True)
        ' Like SeriesID, each binding is made with formatting enabled against ListBind, so moving
        ' the current position refreshes every control.
        txtSeriesName1.DataBindings.Add("Text", List.ListBind, "SeriesName1", True)
        txtSeriesName2.DataBindings.Add("Text", List.ListBind, "SeriesName2", True)
        cmbItemGrpID.DataBindings.Add("Text", List.ListBind, "ItemGrpID", True)
        cmbUMID.DataBindings.Add("Text", List.ListBind, "UMID", True)
        chkIsLocked.DataBindings.Add("Checked", List.ListBind, "IsLocked", True)
    End Sub

    ''' <summary>
    ''' Kiem tra truoc khi cap nhat du lieu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BefSave() As Boolean
        ' ListWrite runs before validation so the checks and ListExists see the values being
        ' edited, and iSave passes the current mode to the list.
        BefSave = False
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus    ' Trang thai Insert or Update
        ' Or rather than OrElse lets both validators run, so both empty boxes can be marked at
        ' once, and a failure leaves BefSave False.
        If JS_ErrorValidate(txtSeriesID, "") Or JS_ErrorValidate(txtSeriesName1, "") Then
        ElseIf List.ListExists = True Then
            ' The duplicate error is set only when both required fields passed.
            JS_ErrorPro.SetIconAlignment(txtSeriesID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtSeriesID, "Mã phân lớp hàng bị trùng.")
        Else
            BefSave = True
        End If
        ' A single alert covers every failed check.
        If BefSave = False Then AP_ShowAlertPanel("ErrorSave")
    End Function
#End Region

#Region " Event form "
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '  Thiet lap cac thuoc tinh va du du lieu ra Grid
        GridList()
        ' Thiet lap du lieu
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' A reload with rows leaves the form browsing (1), and an empty result sets it to 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        'Phai la form Modal hien thi
        'Nhay doi
        If Modal AndAlso e.Clicks > 1 Then
            ' In a modal lookup, a double-click returns the current series ID to the caller
            ' through EntryID.
            MenuAllow.EntryID = txtSeriesID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Option Compare Text makes these string cases match without regard to case.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                Dim frmLeave As New AP_frmExcelUpdate
                With frmLeave
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "SeriesID"
                    .TblUpdate = "CL_tblItemSeries"
                    ' The temp table name is built from "z", JS_OutputName and a fixed suffix.
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpItemSeries"
                    If .ShowDialog = DialogResult.OK Then
                        ' Finds again after a confirmed bulk update so the grid shows the changed
                        ' rows.
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtSeriesID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmbItemGrpID_TextChanged(sender As Object, e As EventArgs) Handles cmbItemGrpID.TextChanged
        ' Runs only while adding or editing and while the ID box is enabled, and StatusChanged
        ' disables that box in edit mode.
        If iStatus <= 1 Then Exit Sub
        If txtSeriesID.Enabled = False Then Exit Sub
        cmbUMID.Text = cmbItemGrpID.GetColumnValue("UMID1")
        ' The new ID is the group code followed by the group's SplitID column, so group "AB" with
        ' SplitID "01" gives "AB01".
        txtSeriesID.Text = cmbItemGrpID.Text & cmbItemGrpID.GetColumnValue("SplitID")
    End Sub

    Private Sub btnID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnID.Click
        Dim frmMa As New CL_frmReID
        With frmMa
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtSeriesID.Text
            .MaxLen = txtSeriesID.Properties.MaxLength
            ' The ID box changes only when the dialog returns OK.
            If .ShowDialog = DialogResult.OK Then txtSeriesID.Text = CType(.ID2, Object)
        End With
        frmMa.Dispose()
    End Sub
#End Region

#Region " Event toolbar "
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active filter is turned off so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtSeriesID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A series whose ID is "ZZZ" cannot be deleted here.
        If txtSeriesID.Text.Equals("ZZZ") Then Exit Sub
        ' After ListDel succeeds, the row is removed at PositionOld, and AcceptChanges keeps the
        ' removed row from being counted as a pending change.
        If List.ListDel = True Then
            '  Xoa dong hien tai tren luoi
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            '  Cap nhat trang thai cua list
            List.ListData.AcceptChanges()
            '  Cap nhat lai trang thai
            iStatus = IIf(List.ListCount > 0, 1, 0)
            '  Set lai vi tri dong hien hanh = dong truoc khi xoa
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                ' Deleting the last row moves to the new last row: with 5 rows and PositionOld 4,
                ' the count drops to 4, 4 >= 4, so the position becomes 3.
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Edit mode is set before ListEdit, so StatusChanged disables the ID box.
        iStatus = 3
        List.ListEdit()
        txtSeriesName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            ' iStatus returns to browse only when the save succeeds; otherwise the form stays in
            ' add or edit mode.
            If .ListSave = True Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2  ' Add
                ' Undoing an add discards the unsaved row at the current position, then falls back
                ' to 1 or 0 by row count.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3  ' Edit
                ' Undoing an edit calls ListEdit again and then returns to browse.
                List.ListEdit()
                iStatus = 1
        End Select
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then Exit Sub
        ' Returns to the row that was current before the action.
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' CanClose locks the grid and the find bar while a record is open for change.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        ' Renaming the ID is allowed only while browsing and only with edit rights.
        btnID.Enabled = iStatus = 1 And MenuAllow.IsEdit
        If iStatus = 3 Then txtSeriesID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N matches the shortcut shown on the copy menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' Copy follows the same permission as Add and then enters add mode with a copied row.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtSeriesID.Focus()
    End Sub
#End Region

#Region "Code Hostel and Deploy"
    Private Sub CustomButtonClick(ByVal sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Outer-click closing is suspended while the popup toggles, then restored.
        flpTool.Options.CloseOnOuterClick = False
        If flpTool.IsPopupOpen Then
            flpTool.HidePopup()
        Else
            flpTool.ShowPopup()
            ' Mapping is offered only while browsing or when the list is empty.
            btnMap.Enabled = iStatus <= 1
        End If
        flpTool.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMap_Click_1(sender As Object, e As EventArgs) Handles btnMap.Click
        flpTool.Options.CloseOnOuterClick = False

        Dim frmMap As New AP_ImportExcel
        With frmMap
            ' The mapping workbook name is the menu ID plus "M.xlsx".
            .Excel = MenuAllow.MenuID & "M.xlsx"
        End With
        If frmMap.ShowDialog = DialogResult.OK Then
            JS_WaitFormShow()
            ' ListMap runs between showing and closing the wait form, and the success alert
            ' appears only when it returns True.
            If List.ListMap = True Then JS_ShowAlert(Me, "Đã thực hiện thành công.", "Thông báo . . .")
            JS_WaitFormClose()
        End If

        flpTool.HidePopup()
        flpTool.Options.CloseOnOuterClick = True
    End Sub
#End Region

End Class
