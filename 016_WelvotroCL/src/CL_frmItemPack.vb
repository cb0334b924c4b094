' A maintenance form for package records, with editors for up to three package levels, each with
' dimensions and a volume. The find bar's Where text goes to DataFind, which reloads List and
' hands List.ListBind to the grid and the action bar. The editors bound in DataBind follow that
' same source's current row. The action bar's add, copy, edit, save, undo and delete handlers move
' iStatus between Free, Old, Add and Edit. The recalculation handlers and BefSave read iStatus to
' decide what may change and what is checked.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmItemPack
    Inherits JS_Form

    ''' <summary>
    ''' Single data object created with the form; every binding, the grid source and the action bar
    ''' source point at its ListBind, so all of them share one current position.
    ''' </summary>
    Private Property List As New CL_clsItemPack
    ''' <summary>
    ''' Applies the grid layout stored under this menu's ID to dgvList.
    ''' </summary>
    Private Sub GridView()
        With (New JS_GridLayout)
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads rows for the given filter and reassigns both data sources, so the grid and the
    ''' action bar move to the new rowset together.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' The find bar is set up and its search runs before the field bindings are added; every
    ''' binding passes True, so formatting is enabled.
    ''' </summary>
    Private Sub DataBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        txtPackID.DataBindings.Add(New Binding("Text", List.ListBind, "PackID", True))
        txtPackName1.DataBindings.Add(New Binding("Text", List.ListBind, "PackName1", True))
        txtPackName2.DataBindings.Add(New Binding("Text", List.ListBind, "PackName2", True))
        nudiPack.DataBindings.Add(New Binding("Value", List.ListBind, "iPack", True))
        txtPack1Text.DataBindings.Add(New Binding("Text", List.ListBind, "Pack1Text", True))
        nudPack1L.DataBindings.Add(New Binding("Value", List.ListBind, "Pack1L", True))
        nudPack1W.DataBindings.Add(New Binding("Value", List.ListBind, "Pack1W", True))
        nudPack1H.DataBindings.Add(New Binding("Value", List.ListBind, "Pack1H", True))
        nudPack1V.DataBindings.Add(New Binding("Value", List.ListBind, "Pack1V", True))
        txtPack2Text.DataBindings.Add(New Binding("Text", List.ListBind, "Pack2Text", True))
        nudPack2L.DataBindings.Add(New Binding("Value", List.ListBind, "Pack2L", True))
        nudPack2W.DataBindings.Add(New Binding("Value", List.ListBind, "Pack2W", True))
        nudPack2H.DataBindings.Add(New Binding("Value", List.ListBind, "Pack2H", True))
        nudPack2V.DataBindings.Add(New Binding("Value", List.ListBind, "Pack2V", True))
        txtPack3Text.DataBindings.Add(New Binding("Text", List.ListBind, "Pack3Text", True))
        nudPack3L.DataBindings.Add(New Binding("Value", List.ListBind, "Pack3L", True))
        nudPack3W.DataBindings.Add(New Binding("Value", List.ListBind, "Pack3W", True))
        nudPack3H.DataBindings.Add(New Binding("Value", List.ListBind, "Pack3H", True))
        nudPack3V.DataBindings.Add(New Binding("Value", List.ListBind, "Pack3V", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' Errors left from an earlier attempt are cleared first. ListWrite and iSave are set before
    ''' any check, so ListExists runs with the current status. Checks stop at the first failure and
    ''' return False, and the caller then skips ListSave.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()

        List.ListWrite()
        List.iSave = iStatus
        ' Or does not short-circuit, so both validations run and both empty fields can be flagged
        ' at once.
        If JS_Funs.JS_ErrorValidate(txtPackID, "") Or JS_Funs.JS_ErrorValidate(txtPackName1, "") Then
            Return False
        End If

        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtPackID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtPackID, "Mã đóng gói bị trùng.")
            Return False
        End If

        ' Only a length strictly below the width is rejected: L=20, W=30 fails, while L=30, W=30
        ' passes.
        If nudPack1L.Value < nudPack1W.Value Then
            JS_Common.JS_ErrorPro.SetError(nudPack1L, "Chiều dài phải > Chiều rộng.")
            Return False
        End If

        If nudPack2L.Value < nudPack2W.Value Then
            JS_Common.JS_ErrorPro.SetError(nudPack2L, "Chiều dài phải > Chiều rộng.")
            Return False
        End If

        If nudPack3L.Value < nudPack3W.Value Then
            JS_Common.JS_ErrorPro.SetError(nudPack3L, "Chiều dài phải > Chiều rộng.")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Volume is the product of the three dimensions divided by 1000000; for example, L=50, W=40,
    ''' H=30 gives 60000 / 1000000 = 0.06.
    ''' </summary>
    Private Sub Calc1V()
        nudPack1V.Value = (nudPack1L.Value * nudPack1W.Value * nudPack1H.Value) / 1000000
    End Sub

    Private Sub Calc2V()
        nudPack2V.Value = (nudPack2L.Value * nudPack2W.Value * nudPack2H.Value) / 1000000
    End Sub

    Private Sub Calc3V()
        nudPack3V.Value = (nudPack3L.Value * nudPack3W.Value * nudPack3H.Value) / 1000000
    End Sub

    ''' <summary>
    ''' The extra menu item is tagged "Copy", which JS_ActionBar1_MenuClick matches to run Copy.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataBind()

        nudiPack.MinValue = 0

        '
        'Thêm mặt hàng tương tự
        '
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' An empty rowset leaves the form Free; any rows put it in Old.
        iStatus = IIf(List.ListCount > 0, JS_Status.Old, JS_Status.Free)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                '
                'Nhập từ Excel
                '
                List.ListImp()
                ' After an Excel import, both data sources are reassigned in the same way DataFind
                ' does.
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Passes the current PackID back through MenuAllow.EntryID and closes with OK, for a
        ' caller that opened this form to pick a record.
        MenuAllow.EntryID = txtPackID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub nudPack1_ValueChanged(sender As Object, e As EventArgs) Handles nudPack1L.ValueChanged, nudPack1W.ValueChanged, nudPack1H.ValueChanged
        ' Volume is recalculated only in statuses ranked above Old, so ValueChanged events raised
        ' while bound rows load or the position moves do not overwrite the stored volume.
        If iStatus > JS_Status.Old Then
            Calc1V()
        End If
    End Sub

    Private Sub nudPack2_ValueChanged(sender As Object, e As EventArgs) Handles nudPack2L.ValueChanged, nudPack2W.ValueChanged, nudPack2H.ValueChanged
        If iStatus > JS_Status.Old Then
            Calc2V()
        End If
    End Sub

    Private Sub nudPack3_ValueChanged(sender As Object, e As EventArgs) Handles nudPack3L.ValueChanged, nudPack3W.ValueChanged, nudPack3H.ValueChanged
        If iStatus > JS_Status.Old Then
            Calc3V()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid's active filter is turned off before the new row is added.
        dgvList.ActiveFilterEnabled = False

        List.ListAdd()
        iStatus = JS_Status.Add
        txtPackID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose ID is exactly "ZZZ" cannot be deleted; String.Equals here is
        ' case-sensitive.
        If txtPackID.Text.Equals("ZZZ") Then
            Return
        End If

        If List.ListDel Then
            ' The bound row is removed and AcceptChanges drops its pending deletion. If the last
            ' row was deleted (5 rows, PositionOld 4, Count now 4), it moves to the new last row;
            ' otherwise the same index now shows the following row.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, JS_Status.Old, JS_Status.Free)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = JS_Status.Edit
        txtPackName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then
            Return
        End If

        With List
            ' Status returns to Old only when the save succeeds; on failure the form stays in Add
            ' or Edit so the entry can be corrected.
            If .ListSave() Then
                iStatus = JS_Status.Old
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the unsaved row at the current position. Undoing an edit
            ' calls RejectChanges on the whole ListData table, which reverts every pending change
            ' in it, not only the current row's.
            Case JS_Status.Add
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount >= 1, JS_Status.Old, JS_Status.Free)
            Case JS_Status.Edit
                List.ListData.RejectChanges()
                iStatus = JS_Status.Old
        End Select

        ' Returns to the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and find bar are usable only while CanClose is true. In Edit the ID box is
        ' disabled so the key of an existing record cannot be changed.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        If iStatus = JS_Status.Edit Then
            txtPackID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N key runs the same Copy path as the menu item.
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Copy is ignored while adding is not allowed. Otherwise status is set to Add before
        ' ListCopy, so the volume handlers and BefSave treat the copied row as new.
        If Not JS_ActionBar1.AddEnable Then Return

        iStatus = JS_Status.Add
        List.ListCopy()
        txtPackID.Focus()
    End Sub
End Class
