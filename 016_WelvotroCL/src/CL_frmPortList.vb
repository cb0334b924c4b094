' Shows port records in a grid, with editors for the current row, and lets the user add, copy,
' edit, delete, save and undo them, or pick one when the form is opened modally. The grid, the
' action bar and the editors all bind to List.ListBind, so moving the position in one moves them
' all. The find bar supplies a where clause that reloads the list. The iStatus field holds the
' mode: 0 when the list is empty, 1 when browsing, 2 after add or copy, 3 after edit. In modal
' use, the current ID is returned through MenuAllow.EntryID with DialogResult OK. Option Compare
' Text makes string comparisons and Select Case matches in this file ignore case.
Option Compare Text

Imports Libs = Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Public Class CL_frmPortList
    Private Property List As New CL_clsPortList
#Region "IniGrid"
    ''' <summary>
    ''' Applies the grid layout stored under the menu ID. Me_Load runs this before DataBind.
    ''' </summary>
    Private Sub IniGrid()
        Dim dgvTmp As Libs.JS_GridLayout
        dgvTmp = New Libs.JS_GridLayout
        With dgvTmp
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvTmp = Nothing
    End Sub
#End Region
#Region "Data Find"
    ''' <summary>
    ''' Reloads the rows for the where clause, then points the grid and the action bar at the same
    ''' ListBind the editors use.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region
#Region "Data Bind"
    Private Sub DataBind()

        ' The export file name is built from the menu ID: for example, "CL01" gives "CL01.xlsx".
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        ' Each editor follows the current row of ListBind, so the editors show the row selected in
        ' the grid.
        txtPortID.DataBindings.Add(New Binding("Text", List.ListBind, "PortID", True))
        txtPortName1.DataBindings.Add(New Binding("Text", List.ListBind, "PortName1", True))
        txtPortName2.DataBindings.Add(New Binding("Text", List.ListBind, "PortName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub
#End Region

#Region "BefSave"
    ''' <summary>
    ''' Copies the editor values into List and passes it the current mode. It returns False if a
    ''' required field is empty or the ID already exists. Or is used rather than OrElse, so both
    ''' validators run and both fields can show an error at once.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        '*Assign Save Style
        List.iSave = iStatus


        If Libs.JS_Funs.JS_ErrorValidate(txtPortID, "") Or Libs.JS_Funs.JS_ErrorValidate(txtPortName1, "") Then
            Return False
        End If
        '*Check Exists
        If List.ListExists Then
            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(txtPortID, ErrorIconAlignment.MiddleLeft)
            Libs.JS_Common.JS_ErrorPro.SetError(txtPortID, "Mã danh mục bị trùng.")
            Return False
        End If


        Return True
    End Function
#End Region
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' As a dialog, the grid takes focus at once so Enter selects a row straight away.
        If Me.Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If

    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataBind()
        ' Adds a copy item with the tag "Copy" under the Add button. JS_ActionBar1_MenuClick
        ' routes that tag to Copy.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Each time the grid's source changes, for example after DataFind, the mode is reset to 0
        ' for an empty list or 1 otherwise.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        ' txtPortID holds the current row's ID through its binding, so Enter returns that ID.
        If e.KeyCode = Keys.Enter AndAlso Me.Modal Then
            MenuAllow.EntryID = txtPortID.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 AndAlso Me.Modal Then
            MenuAllow.EntryID = txtPortID.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(Me.JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Only the "Excel" tag is handled; other items do nothing here.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtPortID.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Opens the re-ID dialog with the current ID and the editor's maximum length. On OK, only the
    ''' editor text is replaced, with ID2.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim frm As New AP.CL_frmReID
        With frm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtPortID.Text
            .MaxLen = txtPortID.Properties.MaxLength
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtPortID.Text = .ID2
            End If
        End With
        frm.Dispose()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2

        txtPortID.Focus()
    End Sub
   
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted by this handler.
        If txtPortID.Text.Equals("ZZZ") Then
            Exit Sub
        End If
        ' After a successful delete, the row is removed from the binding and AcceptChanges clears
        ' it from the table. The position is then restored. With 5 rows, deleting index 4 leaves
        ' 4; since 4 < 4 is false, MoveLast goes to index 3. Deleting index 1 stays at index 1,
        ' which now holds the next row.
        If List.ListDel Then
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
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()

        txtPortName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' If ListSave fails, the mode stays 2 or 3 so the user can retry.
        If Not BefSave() Then
            Exit Sub
        End If
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

   
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In mode 2 the count is checked before the new row is removed. A count of 1 means the new
        ' row was the only one, so the mode becomes 0.
        Select Case iStatus
            Case 2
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

        ' Returns to the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
   
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID button is enabled only in mode 1, and then only if MenuAllow.IsEdit allows it.
        ' The grid filter is active only in modes 0 and 1, and mode 3 disables the ID editor.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            txtPortID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' The Copy menu item and Ctrl+N both lead to Copy.
        Select Case Sender.Tag
            Case "Copy"
                Call Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Call Copy()
        End Select
    End Sub
    Private Sub Copy()
        ' Copy obeys the same enablement as Add, and it sets mode 2 before calling ListCopy.
        If Not JS_ActionBar1.AddEnable Then
            Exit Sub
        End If

        iStatus = 2
        List.ListCopy()

        txtPortID.Focus()
    End Sub
End Class
