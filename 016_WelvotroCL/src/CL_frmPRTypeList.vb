' Drives a maintenance screen for PR type records, where a grid and a detail panel both bind to
' the one ListBind of the List object, so moving in the grid moves the edit controls. Load fills
' the combos, applies the grid layout and sets up the find bar, whose Find reaches DataFind to
' fill the list. Action bar handlers move iStatus among 0 (no rows), 1 (browsing), 2 (adding) and
' 3 (editing), and StatusChanged locks the grid and find bar while a row is open. When shown
' modally, Enter, a double-click or the find bar's select returns the current ID through
' MenuAllow.EntryID. Option Compare Text makes = and Select Case string matches case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AD

Public Class CL_frmPRTypeList
    ''' <summary>
    ''' Created with the form, so DataBind can bind controls to ListBind before any search has
    ''' loaded rows.
    ''' </summary>
    Private Property List As CL_clsPRTypeList = New CL_clsPRTypeList()

    Private Sub GridList()
        Dim grd As JS_GridLayout = New JS_GridLayout()
        With grd
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    Private Sub LoadCombo()
        Dim cmbList As CL.AP_cmbSystemList = New CL.AP_cmbSystemList()
        With cmbList
            .Combo = cmbiPRType
            .FilterID = "iPRType"
            .DataLoad()
        End With

        Dim cmb As CL_cmbFReportCF = New CL_cmbFReportCF()
        With cmb
            .Combo = cmbCFID
            .LangID = JS_LangID
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Reloads rows with the find bar's filter, then points the grid and action bar at the same
    ''' ListBind so both follow one current position.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)

        dgcList.DataSource = List.ListBind

        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        ' Every control binds to the same ListBind, so each shows the current row's field. These
        ' Adds run once from Load, since a second binding on the same control property throws.
        txtPRTypeID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "PRTypeID", True))
        txtPRTypeName1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "PRTypeName1", True))
        txtPRTypeName2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "PRTypeName2", True))
        cmbiPRType.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "iPRType", True))
        cmbCFID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "CFID", True))
        chkIsLocked.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' ListWrite runs before validation, and List gets the current iStatus before the duplicate
    ''' check. Or, not OrElse, runs both validations so an empty ID and an empty name are flagged
    ''' together.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(txtPRTypeID, "") Or JS_ErrorValidate(txtPRTypeName1, "") Then Return False

        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtPRTypeID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtPRTypeID, "Mã Lý do thu chi bị trùng.")
            Return False
        End If
        Return True
    End Function

#Region "FORM EVENTS:"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' In modal use the grid takes focus at once, so Enter picks a row without a click.
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombo()
        GridList()
        DataBind()

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub cmbiPRType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbiPRType.TextChanged
        txtiPRTypeName.Text = cmbiPRType.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbCFID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCFID.TextChanged
        txtCFName.Text = cmbCFID.GetColumnValue("Remark")
    End Sub
#End Region

#Region "Grid LIst:"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Example: a search returning no rows gives 0, and any rows give 1.
        iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
    End Sub

    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        ' txtPRTypeID is bound to the current row, so its text is the ID of the highlighted grid
        ' row.
        If e.KeyCode = Keys.Enter AndAlso Modal Then
            MenuAllow.EntryID = txtPRTypeID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Clicks above 1 means a double-click, handled like Enter.
        If e.Clicks > 1 AndAlso Modal Then
            MenuAllow.EntryID = txtPRTypeID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
#End Region

#Region "FIND BAR:"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                Dim frmUpdate As AP.AP_frmExcelUpdate = New AP.AP_frmExcelUpdate()
                With frmUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "PRTypeID"
                    .TblUpdate = "CL_tblPRTypeList"
                    ' The template table name joins "z", JS_OutputName and the fixed suffix.
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpPRTypeList"
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Finds again so the grid shows the rows just updated from Excel.
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtPRTypeID.Text
        DialogResult = DialogResult.OK
    End Sub
#End Region

    Private Sub btnID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnID.Click
        ' Passes the current ID and the text box's MaxLength to the rename dialog; on OK the new
        ' ID goes into the bound text box. Dispose is needed because a form shown with ShowDialog
        ' is not disposed on close.
        Dim frmReid As AP.CL_frmReID = New AP.CL_frmReID()
        With frmReid
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtPRTypeID.Text
            .MaxLen = txtPRTypeID.Properties.MaxLength
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then txtPRTypeID.Text = .ID2
        End With
        frmReid.Dispose()
    End Sub

#Region "ActionBar:"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns the grid filter off so the new blank row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtPRTypeID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted; String.Equals compares ordinally, so this
        ' match is case-sensitive despite Option Compare Text.
        If (txtPRTypeID.Text).Equals("ZZZ") Then Exit Sub

        If List.ListDel() Then
            ' AcceptChanges stops the removal from staying pending in ListData. Example: with 5
            ' rows, deleting index 4 leaves 4 rows, 4 >= 4, so MoveLast selects index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount > 0, 1, 0))
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtPRTypeName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() Then
            With List
                ' iStatus returns to 1 only when ListSave succeeds; otherwise the row stays open
                ' for correction.
                If .ListSave Then iStatus = 1
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' When adding, the unsaved row at the current position is dropped and the remaining count
        ' picks 1 or 0. When editing, ListEdit is called again and the state returns to browsing.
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
                List.ListEdit()
                iStatus = 1
        End Select

        ' Goes back to the row that was current before the add or edit started.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The grid filter only applies while browsing or empty. btnID needs both browse state and
        ' the menu's edit right.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        btnID.Enabled = CBool(IIf(iStatus = 1, MenuAllow.IsEdit, False))

        ' In edit mode the ID is locked, so renaming goes only through btnID.
        If iStatus = 3 Then
            txtPRTypeID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The menu label gives Ctrl+N; this handler checks only the N key.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Checks AddEnable so the shortcut cannot start a copy when adding is not allowed.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtPRTypeID.Focus()
    End Sub
#End Region

End Class
