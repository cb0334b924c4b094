' Edits a table of IE-mode records (a code, two names, a type, transaction, store, offset account,
' project, job, cost and a locked flag) through a grid and bound detail controls. On load, IniForm
' fills the lookup combos and DataBind binds every detail control to List.ListBind. The grid and
' action bar use that same source, so all of them follow one current row. The find bar's Find
' reloads List through DataFind. The action bar handlers drive iStatus: 0 with no rows, 1 after a
' load or save, 2 while adding and 3 while editing, and BefSave must pass before ListSave runs.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP
Public Class CL_frmItemIEMode

    ''' <summary>
    ''' Holds the loaded rows and their binding source, and is shared by every handler in the form.
    ''' </summary>
    Private Property List As New CL_clsItemIEMode

    Private Sub IniForm()
        ' The grid layout is keyed by the menu ID, the same key the find bar and the Excel file
        ' name use.
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With

        With New AP_cmbSystemList
            .Combo = cmbiIEMode
            .FilterID = "iIEMode"
            .DataLoad()
        End With

        With New AD_cmbTransList
            .Combo = cmbTransID
            .Where = " WHERE (IsInventory=1)"
            .DataLoad()
        End With

        With New CL_cmbStoreList
            .Combo = cmbStoreID
            .IsAllow = False
            ' The store combo leaves out locked stores and stores whose iStore is 2, 3 or 4.
            .Where = " WHERE ((IsLocked=0) AND (iStore NOT IN (2,3,4)))"
            .DataGet()
        End With

        With New CL_cmbAccountList
            .Combo = cmbOffAcctID
            ' Accounts must be unlocked leaf accounts whose iAccount is neither 1 nor 4; an
            ' AccountID starting with 911 is allowed whatever its iAccount.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND ((iAccount NOT IN (1,4)) OR (AccountID LIKE '911%')))"
            .DataLoad()
        End With

        With New CL_cmbProjectList
            .Combo = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbJobList
            .Combo = cmbJobID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbCostList
            .Combo = cmbCostID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Every search runs through here, and both the grid and the action bar are rebound to the
    ''' refreshed ListBind.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            ' Find raises FindClick, which calls DataFind, so the first load happens here, after
            ' IniForm has filled the combos.
            .Find()
        End With

        ' All bindings share List.ListBind, so moving its Position in the grid or through the
        ' action bar refreshes these controls. The last True turns on formatting.
        txtIEModeID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "IEModeID", True))
        txtIEModeName1.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "IEModeName1", True))
        txtIEModeName2.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "IEModeName2", True))
        cmbiIEMode.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "iIEMode", True))
        cmbTransID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "TransID", True))
        cmbStoreID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "StoreID", True))
        cmbOffAcctID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "OffAcctID", True))
        cmbProjID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "ProjID", True))
        cmbJobID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "JobID", True))
        cmbCostID.DataBindings.Add(New Windows.Forms.Binding("Text", List.ListBind, "CostID", True))

        chkIsLocked.DataBindings.Add(New Windows.Forms.Binding("Checked", List.ListBind, "IsLocked", True))
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' ListWrite runs before validation, and iSave tells List whether it is adding (2) or
        ' editing (3) before ListExists and ListSave use it.
        List.ListWrite()
        List.iSave = iStatus

        ' Or, unlike OrElse, evaluates all four validators before a True from any of them cancels
        ' the save.
        If JS_ErrorValidate(txtIEModeID, "") Or JS_ErrorValidate(cmbTransID, "") Or JS_ErrorValidate(cmbiIEMode, "") Or JS_ErrorValidate(txtIEModeName1, "") Then Return False
        ' The duplicate-code error is anchored on the left of the ID box.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtIEModeID, Windows.Forms.ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtIEModeID, "Mã lý do nhập xuất bị trùng.")
            Return False
        End If

        Return True
    End Function

#Region "Form events"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' When the form is opened as a dialog, focus moves to the grid view so the user can pick a
        ' row at once.
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "Grid control events"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' A reload resets the status to 1 if there are rows, otherwise to 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbList.RowCellClick
        ' In a dialog, a double-click returns the current row's ID; txtIEModeID already holds it
        ' through its binding.
        If Modal AndAlso e.Clicks > 1 Then
            MenuAllow.EntryID = txtIEModeID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
#End Region

#Region "Find bar events"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' Excel opens List's import; Update opens the Excel update dialog, keyed on
                ' IEModeID, and searches again after it succeeds.
                List.ListImp()

            Case "Update"
                With New AP_frmExcelUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "IEModeID"
                    .TblUpdate = "CL_tblItemIEMode"
                    ' The template table name is "z", then JS_OutputName, then the table suffix.
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpItemIEMode"

                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtIEModeID.Text
        DialogResult = DialogResult.OK
    End Sub
#End Region

#Region "Combo box events"
    Private Sub cmbiIEMode_TextChanged(sender As Object, e As EventArgs) Handles cmbiIEMode.TextChanged
        ' Shows the CodeName column of the selected type beside the combo, and does the same for
        ' TransName on the next combo.
        txtiIEMode.Text = cmbiIEMode.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbTransID_TextChanged(sender As Object, e As EventArgs) Handles cmbTransID.TextChanged
        txtTransName.Text = cmbTransID.GetColumnValue("TransName")
    End Sub
#End Region

#Region "Button events"
#Region "Click"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active filter is turned off first, so the new row is not hidden by a filter it fails
        ' to match.
        dgbList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtIEModeID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose code is "ZZZ" is never deleted.
        If txtIEModeID.Text.Equals("ZZZ") Then Return
        If List.ListDel() Then
            ' The removal is committed with AcceptChanges, so the table does not keep a pending
            ' deleted row. The cursor then stays at the old index when a row is there: with
            ' PositionOld 2 and 4 rows left it lands on index 2, and with PositionOld 4 and 4 rows
            ' left it moves to the last row, index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtIEModeName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row and sets the status by the rows left. Undoing an
        ' edit calls ListEdit again and returns to 1. In both cases the cursor goes back to the
        ' row held before the action.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListEdit()
                iStatus = 1
        End Select

        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar are enabled only while CanClose is true, so the row cannot change
        ' in the middle of an entry. In edit mode the code box is locked, and a code can only be
        ' changed through the btnID dialog.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtIEModeID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N : Copy()
        End Select
    End Sub

    Private Sub Copy()
        ' Copy is used by both the menu item and Ctrl+N and follows the same AddEnable gate as
        ' Add, starting add status 2 on a copied row.
        If Not JS_ActionBar1.AddEnable Then Return
        iStatus = 2
        List.ListCopy()
        txtIEModeID.Focus()
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtIEModeID.Text
            ' The new ID is limited to the text box's maximum length, and it is written back to
            ' the box only when the dialog returns OK.
            .MaxLen = txtIEModeID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then txtIEModeID.Text = .ID2
            .Dispose()
        End With
    End Sub
#End Region

#End Region
End Class
