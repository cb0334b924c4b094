' Drives a food (meal) list form whose grid and detail editor share the single binding source
' List.ListBind, so selecting a grid row fills the editor. The search bar loads rows through
' DataFind, and the action bar's add, copy, edit, save, undo and delete handlers work on that
' shared source. iStatus holds the mode: 0 means no rows, 1 means browsing with rows, 2 means
' adding and 3 means editing. StatusChanged uses that mode to lock the grid, the search bar, the
' map button and the ID box.
Option Compare Text
#Region "Imports..."
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports Welvotro.Libs
#End Region
Public Class HR_frmFoodsList

    ' Khai bao cac thuoc tinh
    Private Property List As New HR_clsFoodsList

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim l As New JS_GridLayout
        With l
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    ''' <summary>
    ''' Both the grid and the action bar are re-pointed at ListBind after each load, so navigation
    ''' follows the reloaded rows.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        ' Load du lieu theo Menu dang Xu ly
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' WinForms throws if a second binding is added to the same control property, so this must run
    ''' only once per form.
    ''' </summary>
    Private Sub DataBind()
        'Hien thi Panel bên phải
        If dgvList.RowCount > 0 Then
            Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        'Gan du lieu chi tiet
        txtFoodsID.DataBindings.Add("Text", List.ListBind, "FoodsID", True)
        txtFoodsName.DataBindings.Add("Text", List.ListBind, "FoodsName", True)
        nudPrice.DataBindings.Add("Value", List.ListBind, "Price", True)
        chkIsGuest.DataBindings.Add("Checked", List.ListBind, "IsGuest", True)
        chkIsLocked.DataBindings.Add("Checked", List.ListBind, "IsLocked", True)
    End Sub

    Private Function BefSave() As Boolean
        ' Kiem tra thong tin truoc khi Luu
        JS_ErrorPro.Clear()

        List.ListWrite()
        ' Passes the current mode to List before the checks run.
        List.iSave = iStatus
        ' Or, not OrElse, runs all three validators, so each invalid box gets its own error mark.
        ' A True result from any of them means failure.
        If JS_ErrorValidate(txtFoodsID) _
            Or JS_ErrorValidate(txtFoodsName) _
            Or JS_ErrorValidate(nudPrice) Then Return False

        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtFoodsID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtFoodsID, "Mã suất ăn bị trùng.")
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Xac lap thuoc tinh luoi
        Grid()
        ' Xac lap thuoc tinh Menu, Thanh chuc nang
        List.MenuID = MenuAllow.MenuID
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()
        ' Gan du lieu vao thiet bi
        DataBind()
        ' Them menu An phim
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Becomes 1 when rows are present and 0 when there are none; 0 also keeps the map button
    ''' disabled.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Xac lap do hop le
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

#Region "Su kien thanh Tim kiem..."

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(Me.JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListExcel()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    ''' <summary>
    ''' Returns the selected row's ID through MenuAllow.EntryID and closes a modally shown form with
    ''' OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = Me.txtFoodsID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#End Region

#Region "Su kien thanh Thanh chuc nang..."
    Private Sub btnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap.Click
        If Not iStatus = 1 Then Exit Sub
        ' Ke thua thuoc tinh cua Menu
        Dim f As New HR_frmFoodsMap
        ' The clone lets the menu ID be changed to "HRFL" without altering this form's MenuAllow.
        ' The same List object is shared with the map form.
        With f
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "HRFL"
            .List = List
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2 ' Them moi
        txtFoodsID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row is removed from the view only when ListDel reports success. AcceptChanges then
        ' stops it from staying in the table as a pending deletion.
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            ' Xac lap do hop le
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Example: with 5 rows, deleting index 4 leaves 4 rows, and 4 < 4 fails, so the cursor
            ' moves to the last row at index 3. Deleting index 2 keeps index 2, which now shows
            ' the next row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3 ' Sua
        ' Focus goes to the name because the ID box is enabled only while adding.
        txtFoodsName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            ' On failure the mode is left unchanged, so the user stays in add or edit.
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2 ' Them moi
                ' The count still includes the unsaved new row. With a count of 1, only that row
                ' exists, so the mode falls back to 0.
                If List.ListCount >= 2 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3 ' Sua
                ' Restores the original values of every changed row in the table, not only the
                ' current one.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select

        ' Returns the cursor to the row that was current before the add or edit began.
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and the search bar stay locked while an add or edit is pending.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnMap.Enabled = iStatus = 1
        txtFoodsID.Enabled = iStatus = 2
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Does nothing when adding is not allowed. Otherwise ListCopy creates the new row and the form
    ''' enters add mode, the same as with Add.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2 ' Them moi
        List.ListCopy()
        txtFoodsID.Focus()
    End Sub
#End Region

End Class
