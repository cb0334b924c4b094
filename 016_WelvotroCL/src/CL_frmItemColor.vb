' Maintains a grid-and-detail screen for item colour records. A CL_clsItemColor instance loads
' rows using the find bar's filter and exposes them through ListBind. The grid, the action bar and
' four bound editors all use ListBind, so moving the current row in one moves it in all of them.
' Action-bar handlers set iStatus to 2 for add or copy, 3 for edit, 1 after a save or undo, and 0
' when no rows remain. StatusChanged then enables or locks controls to match. When the form is
' opened modally, it also acts as a picker that returns the current ColorID through
' MenuAllow.EntryID.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.SVR
Public Class CL_frmItemColor
    ''' <summary>
    ''' Owns the loaded rows and their binding source, and every handler below reads and moves the
    ''' current row through ListBind.
    ''' </summary>
    Private Property List As New CL_clsItemColor

#Region "Private Method"
    Private Sub GridList()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads using the find bar's WHERE text, points both the grid and the action bar at the same
    ''' ListBind, then resizes the columns to fit the new content.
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

        ' The True argument turns on formatting, and each editor reads and writes the matching
        ' column of ListBind's current row.
        With Me
            .txtColorID.DataBindings.Add(New Binding("Text", List.ListBind, "ColorID", True))
            .txtColorName1.DataBindings.Add(New Binding("Text", List.ListBind, "ColorName1", True))
            .txtColorName2.DataBindings.Add(New Binding("Text", List.ListBind, "ColorName2", True))
            .chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
        End With
    End Sub

#End Region

#Region "Function"
    ''' <summary>
    ''' Steps run in a fixed order: ListWrite and iSave are set before any check, so ListExists sees
    ''' the edited values and the current mode. Because Or evaluates both validations, both ColorID
    ''' and ColorName1 are checked even when the first one fails.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(txtColorID, "") Or JS_ErrorValidate(txtColorName1, "") Then
            Return False
        End If

        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtColorID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtColorID, "Mã Màu sắc bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Me"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Focus moves to the grid only when the form is modal, so that keyboard selection works at
        ' once.
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridList()
        DataBind()
        ' The Tag "Copy" given here is the value that MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "Grid"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' The status becomes 1 when any row is loaded and 0 when none are.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A double-click selects the row only in modal mode, and the bound txtColorID already
        ' holds the clicked row's ID.
        If Modal AndAlso e.Clicks > 1 Then
            With MenuAllow
                .EntryID = txtColorID.Text
            End With
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
#End Region

#Region "JS_Find"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                With New AP_frmExcelUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "ColorID"
                    .TblUpdate = "CL_tblItemColor"
                    ' The template table name is built from JS_OutputName with a "z" prefix.
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpItemColor"
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.SelectedClick
        With MenuAllow
            .EntryID = txtColorID.Text
        End With
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Control"
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtColorID.Text
            .MaxLen = txtColorID.Properties.MaxLength
            ' The ID is replaced only on OK, and MaxLen keeps the new ID within the editor's
            ' limit.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then txtColorID.Text = .ID2
        End With
    End Sub
#End Region

#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active filter is turned off so that it cannot hide the new row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtColorID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A row whose ID is "ZZZ" is never deleted.
        If txtColorID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then
            ' AcceptChanges commits the removal. For example, with 5 rows and PositionOld 4, the
            ' count drops to 4, so 4 < 4 fails and MoveLast selects index 3.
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
        txtColorName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' In add mode, Undo discards the row at the current position and commits that
                ' change.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                ' In edit mode, Undo calls ListEdit again and returns the status to 1.
                List.ListEdit()
                iStatus = 1
        End Select

        ' Afterwards the row that was current before the action is selected again.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' btnID is enabled only in status 1, and then only if the user has edit rights.
        btnID.Enabled = IIf(iStatus = 1, MenuAllow.IsEdit, False)

        dgcList.Enabled = CanClose
        ' The filter is active only in status 0 or 1, never while adding or editing.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        ' The ID editor is locked while editing.
        If iStatus = 3 Then txtColorID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub
#End Region

#Region "Function"
    Private Sub Copy()
        ' Copy follows the Add button's enabled state. Setting the status to 2 lets Undo remove
        ' the copied row the same way it removes an added one.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtColorID.Focus()
    End Sub
#End Region
End Class
