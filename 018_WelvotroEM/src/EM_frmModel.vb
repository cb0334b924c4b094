' Maintains model records: EM_clsModel loads, imports, saves and deletes the rows, and the grid,
' the edit controls and the action bar all share its ListBind, so they always show the same
' current row. iStatus holds the form's mode. It is 0 when the list is empty, 1 when rows exist, 2
' while adding or copying, and 3 while editing. The action-bar handlers set this mode, and
' StatusChanged enables or disables controls from it. Option Compare Text makes string tests such
' as Tag = "Excel" ignore case.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class EM_frmModel
    Inherits JS_Form
    ''' <summary>
    ''' The single data holder for the form; every binding, the grid and the action bar point at its
    ''' ListBind.
    ''' </summary>
    Private Property List As New EM_clsModel

    Private Sub GridList()
        ' Danh mục
        Dim LG As New JS_GridLayout
        With LG
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        Dim SLK As New EM_slkMacCate
        With SLK
            .Search = slkMacCateID
            ' The category lookup offers only rows that are not locked.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        ' Giving the grid and the action bar the same binding source means moving in either one
        ' also moves the row shown in the edit fields.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub ListBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' These bindings must be added only once, on load; a second Add for the same control
        ' property would throw.
        txtModelID.DataBindings.Add(New Binding("Text", List.ListBind, "ModelID", True))
        txtModelName1.DataBindings.Add(New Binding("Text", List.ListBind, "ModelName1", True))
        txtModelName2.DataBindings.Add(New Binding("Text", List.ListBind, "ModelName2", True))
        slkMacCateID.DataBindings.Add(New Binding("Text", List.ListBind, "MacCateID", True))
        nudShiftEmp.DataBindings.Add(New Binding("Value", List.ListBind, "ShiftEmp", True))
        nudShiftHour.DataBindings.Add(New Binding("Value", List.ListBind, "ShiftHour", True))
        nudWorkShift.DataBindings.Add(New Binding("Value", List.ListBind, "WorkShift", True))
        nudWorkDay.DataBindings.Add(New Binding("Value", List.ListBind, "WorkDay", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Function BefSave() As Boolean
        ' The row is written from the controls before validation runs, so ListExists checks the
        ' values now typed.
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, runs all three validators, so every failing field shows its error icon
        ' at the same time.
        If JS_Funs.JS_ErrorValidate(txtModelID) Or
           JS_Funs.JS_ErrorValidate(txtModelName1) Or
           JS_Funs.JS_ErrorValidate(slkMacCateID) Then Return False
        ' Defaults to 0 (False) when the lookup has no selected row, which skips the four shift
        ' and workday checks.
        Dim iIsCap As Boolean = slkMacCateID.GetColumnValue("IsCap", 0)
        If iIsCap Then
            If JS_Funs.JS_ErrorValidate(nudShiftEmp) Or
               JS_Funs.JS_ErrorValidate(nudShiftHour) Or
               JS_Funs.JS_ErrorValidate(nudWorkDay) Or
               JS_Funs.JS_ErrorValidate(nudWorkShift) Then Return False
        End If
        ' The duplicate-ID check runs last, only after every field has passed validation.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtModelID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtModelID, "Mã model này bị trùng.")
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        ListBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Each rebind resets the mode to 1 when rows exist or 0 when none do.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Tag is read late-bound from the clicked menu item; after an import the grid and action
        ' bar are rebound to the refreshed source.
        Dim Tag = sender.Tag
        If Tag = "Excel" Then
            List.ListImp()
            dgcList.DataSource = List.ListBind
            JS_ActionBar1.DataSource = List.ListBind
        End If
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' In selection use, the current ModelID goes back to the caller and the dialog closes with
        ' OK.
        MenuAllow.EntryID = txtModelID.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnTree_Click(sender As Object, e As EventArgs) Handles btnTree.Click
        Dim MA = MenuAllow.Clone
        With MA
            ' Opens a sub-menu whose ID is this menu's ID plus "S", scoped to the current model.
            .MenuID = MenuAllow.MenuID & "S"
            .EntryID = txtModelID.Text
            .MenuName = txtModelName1.Text
        End With
        EM_MenuMdi(MA)
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim frmReID As New CL_frmReID
        With frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtModelID.Text
            .MaxLen = txtModelID.Properties.MaxLength
            ' The text box is changed only when the re-ID dialog returns OK.
            If .ShowDialog() = DialogResult.OK Then
                txtModelID.Text = .ID2
            End If
        End With
        frmReID.Dispose()
    End Sub

#Region "ActionBar1"

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turning off the grid filter keeps the new row visible even when it would not match the
        ' filter.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtModelID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        JS_ActionBar1.MsgClear()
        If List.ListRef() Then
            JS_ActionBar1.MsgSet = $"Mã '{txtModelID.Text}' đã sử dụng (có tham chiếu)."
            sender.Tag = "Deny"
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted.
        If txtModelID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then
            ' AcceptChanges stops the removed row from staying in the table as a pending deletion.
            ' For example, deleting index 4 of 5 rows leaves 4 rows; 4 >= 4, so the cursor moves
            ' to the last row at index 3. Otherwise it stays on the same index, which now holds
            ' the next row.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtModelName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count is read before the new row is removed, so undoing the only row leaves
                ' mode 0.
                If List.ListCount <= 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListEdit()
        End Select
        ' Returns to the row that was current before the add or edit started.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' While a record is open, the grid and find bar are locked. ID and tree actions work only
        ' in browse mode, and in edit mode the key field is locked.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnID.Enabled = (iStatus = 1)
        btnTree.Enabled = (iStatus = 1)
        If iStatus = 3 Then
            txtModelID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Tag = Sender.Tag
        If Tag = "Copy" Then
            Copy()
        End If
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
    Private Sub Copy()
        ' Copy follows the same permission as Add; it enters add mode with the current row copied.
        If JS_ActionBar1.AddEnable Then
            iStatus = 2
            List.ListCopy()
            txtModelID.Focus()
        End If
    End Sub

#End Region
End Class
