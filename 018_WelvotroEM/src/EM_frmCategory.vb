' Maintains machine-category records in a form. A find bar loads rows through EM_clsCategory into
' one shared binding source, which feeds the grid, the action bar and the edit controls bound in
' ListBind. The action bar's add, copy, edit, save, undo and delete events move the form through
' the iStatus values the code uses: 0 with no rows, 1 browsing, 2 adding and 3 editing.
' StatusChanged then enables or disables controls from that state. Option Compare Text makes this
' file's string comparisons with = and Select Case ignore case.
Option Compare Text

Imports Welvotro.Libs

Public Class EM_frmCategory
    ''' <summary>
    ''' A single instance serves the form's whole life, so every binding created in ListBind points
    ''' at this object's ListBind.
    ''' </summary>
    Private Property List As New EM_clsCategory

#Region "FUNCTION"

    ''' <summary>
    ''' Uses the menu ID as the layout key for dgvList.
    ''' </summary>
    Private Sub IniGrid()
        Dim Layout As New Libs.JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    ''' <summary>
    ''' ListLoad may replace the data, so the grid and action bar are given ListBind again after
    ''' every load.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' The export file is named after the menu ID, so menu "EM01" gives "EM01.xlsx". This must run
    ''' only once per form, because a control property can hold only one binding and a second Add
    ''' for it throws.
    ''' </summary>
    Private Sub ListBind()
        With JS_FindBar1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        txtMacCateID.DataBindings.Add(New Binding("Text", List.ListBind, "MacCateID", True))
        txtMacCateName1.DataBindings.Add(New Binding("Text", List.ListBind, "MacCateName1", True))
        txtMacCateName2.DataBindings.Add(New Binding("Text", List.ListBind, "MacCateName2", True))
        chkIsMaint.DataBindings.Add(New Binding("Checked", List.ListBind, "IsMaint", True))
        chkIsTest.DataBindings.Add(New Binding("Checked", List.ListBind, "IsTest", True))
        chkIsCap.DataBindings.Add(New Binding("Checked", List.ListBind, "IsCap", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' ListWrite pushes the pending edits into the data before the checks read it. Or, not OrElse,
    ''' makes both required fields get validated, so each empty field shows its own error icon at
    ''' the same time. The duplicate check runs only once both fields are filled, and it marks the
    ''' ID field.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_Funs.JS_ErrorValidate(txtMacCateID, "") Or JS_Funs.JS_ErrorValidate(txtMacCateName1, "") Then
            Return False
        End If
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtMacCateID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtMacCateID, "Mã loại máy này bị trùng.")
            Return False
        End If
        '-----------------------------------------------------------
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        IniGrid()
        ListBind()
        'chép từ máy này qua máy khác
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Every data-source change resets the state from the row count, so a find returning no rows
    ''' leaves 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' An Excel import replaces the list, so both consumers are rebound the same way DataFind does
    ''' it.
    ''' </summary>
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    ''' <summary>
    ''' In picker use, the form hands back the current ID through MenuAllow.EntryID and closes with
    ''' OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtMacCateID.Text
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The new ID is written into the text box only on OK, and it is not saved here. A form shown
    ''' with ShowDialog is not disposed on close, hence the explicit Dispose.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim objID As New AP.CL_frmReID
        With objID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtMacCateID.Text
            .MaxLen = txtMacCateID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                txtMacCateID.Text = .ID2
            End If
        End With
        objID.Dispose()
    End Sub

#End Region

#Region "JS_ActionBar1"

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turning off the active filter keeps the blank new row from being hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtMacCateID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        JS_ActionBar1.MsgClear()
        ' Setting the sender's Tag to "Deny" vetoes the delete when the record is referenced.
        If List.ListRef Then
            JS_ActionBar1.MsgSet = String.Format("Mã '{0}' đã sử dụng (có tham chiếu).", txtMacCateID.Text)
            sender.Tag = "Deny"
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A record whose ID is exactly "ZZZ" is never deleted; .Equals compares ordinally, even
        ' under Option Compare Text.
        If txtMacCateID.Text.Equals("ZZZ") Then Exit Sub

        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' For example, with 5 rows, deleting position 4 leaves 4 rows, and 4 >= 4 moves to the
            ' last row; deleting position 1 stays at 1, which is now the next row.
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
        txtMacCateName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            ' The state returns to 1 only when the save succeeds; otherwise the form stays in add
            ' or edit.
            If .ListSave Then iStatus = 1
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 'Add
                ' AcceptChanges drops the unsaved new row without leaving a pending deletion.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3 'Edit
                iStatus = 1
                List.ListEdit()
        End Select
        ' The form returns to the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' Renaming the ID is offered only while browsing, and the ID box is locked during an edit.
        btnID.Enabled = (iStatus = 1)
        If iStatus = 3 Then
            txtMacCateID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copying is blocked whenever adding is not allowed, and it enters add state like ClickAdd
    ''' does.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtMacCateID.Focus()
    End Sub

#End Region

End Class
