' Shows the values that belong to one Index4 entry in a grid and lets the user add, copy, edit,
' delete, save and print them from the action bar. It can also hand a chosen row back to the
' caller. On load it fills the header boxes, lays out the grid and loads List for Index4ID. It
' then binds the grid, the action bar and the edit controls to the same List.ListBind, so moving
' in the grid changes which row the text boxes show. The inherited iStatus tracks the mode: 2 for
' add or copy, 3 for edit, 1 after a save or undo, and 0 when the list is empty.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class HK_frmIndex4Val
    Inherits JS_Form
    Public Property Index4ID As String
    Public Property Index4Name As String
    ''' <summary>
    ''' When True, btnGet is shown, and a button click or a double-click closes the dialog with OK
    ''' after storing the current row in SelectedRow.
    ''' </summary>
    Public Property IsGet As Boolean = False
    Public Property SelectedRow As DataRow
    ''' <summary>
    ''' Holds the loaded data and the binding source that the grid, the action bar and the edit
    ''' controls all share.
    ''' </summary>
    Private Property List As HK_clsIndex4Val = New HK_clsIndex4Val

#Region "LOCAL SUB"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim Layout As Libs.JS_GridLayout = New Libs.JS_GridLayout()
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    Private Sub DataFind()
        List.Index4ID = Index4ID
        List.ListLoad()
        ' The grid and the action bar get the same binding source, so they keep the same position.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        ' The True argument turns on formatting, so values are converted between the column type
        ' and the control property.
        txtValueID.DataBindings.Add(New Binding("Text", List.ListBind, "ValueID", True))
        txtValueName1.DataBindings.Add(New Binding("Text", List.ListBind, "ValueName1", True))
        txtValueName2.DataBindings.Add(New Binding("Text", List.ListBind, "ValueName2", True))
        nudValueX.DataBindings.Add(New Binding("Value", List.ListBind, "ValueX", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Sub SelectRow()
        ' On an empty grid SelectedRow is Nothing, but the dialog still closes with OK, so callers
        ' must check SelectedRow before using it.
        If dgvList.RowCount <= 0 Then
            SelectedRow = Nothing
        Else
            SelectedRow = List.ListPosition()
        End If
        MenuAllow.EntryID = txtValueID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Copies the control values into List and passes on the current iStatus before validating. It
    ''' returns True only when the ID and Name1 both pass and ListExists finds no duplicate.
    ''' Otherwise it shows the ErrorSave alert.
    ''' </summary>
    Private Function BefSave() As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or is not short-circuit, so both controls are checked and both can show an error icon at
        ' once.
        If Not (JS_ErrorValidate(txtValueID, "") Or JS_ErrorValidate(txtValueName1, "")) Then
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtValueID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtValueID, "Mã giá trị đánh giá bị trùng.")
            Else
                BefSave = True
            End If
        End If
        If BefSave = False Then
            AP_ShowAlertPanel("ErrorSave")
        End If
    End Function
#End Region

#Region "EVENT FORM"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Modal = True Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtIndex4ID.Text = Index4ID
        txtIndex4Name.Text = Index4Name

        List.MenuID = MenuAllow.MenuID
        List.Index4ID = Index4ID

        Grid()
        DataFind()
        ' The bindings are added after DataFind has loaded the data into List.ListBind.
        DataBind()
        btnGet.Visible = IsGet
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "EVENT GRID"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' IIf returns Object; the status becomes 1 when there are rows and 0 when there are none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A Clicks value above 1 means a double-click, which selects the row only in IsGet mode.
        If IsGet = True AndAlso CType(e, MouseEventArgs).Clicks > 1 Then
            SelectRow()
        End If
    End Sub
#End Region

#Region "EVENT BUTTON"
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        If Not IsGet Then Exit Sub
        SelectRow()
    End Sub
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim CL_frmReID As AP.CL_frmReID = New AP.CL_frmReID() With {
                    .CLID = MenuAllow.MenuID,
                    .CLName = Me.Text,
                    .ID1 = txtValueID.Text,
                    .MaxLen = txtValueID.Properties.MaxLength
                    }
        ' The new ID is only written into the bound text box; nothing is saved here.
        If CL_frmReID.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtValueID.Text = CL_frmReID.ID2
        End If
    End Sub
#End Region

#Region "EVENT ACTION BAR"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtValueID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" cannot be deleted.
        If txtValueID.Text().Equals("ZZZ") Then Exit Sub
        ' After a delete, AcceptChanges keeps the removed row from staying pending. For example,
        ' deleting position 4 of 5 rows leaves 4 rows; since 4 < 4 is false, the cursor moves to
        ' the last row, index 3.
        If List.ListDel() Then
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
        txtValueName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave Then
            With List
                If .ListSave() Then iStatus = 1
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Fewer than 2 rows means the new row was the only one, so after removing it the
                ' status becomes 0.
                If List.ListCount() < 2 Then iStatus = 0 Else iStatus = 1
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges undoes the edits on every row of the table, not just the current
                ' one.
                List.ListData.RejectChanges()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID button works only in status 1 with edit rights, and the ID field is locked while
        ' editing.
        btnID.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)
        dgcList.Enabled = CanClose
        If iStatus = 3 Then txtValueID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N runs the same Copy as the menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
#End Region

    Private Sub Copy()
        ' Copy does nothing when adding is not allowed; otherwise it enters add mode before
        ' ListCopy runs.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtValueID.Focus()
    End Sub
End Class
