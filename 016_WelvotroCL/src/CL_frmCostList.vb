' Shows a list of cost items in a grid for searching, adding, copying, editing, deleting,
' importing and printing, and can also act as a modal picker that returns the selected cost ID.
' The grid, the action bar and the bound text boxes all share one binding source, List.ListBind,
' so they all follow the same current row. The form-level iStatus drives which controls are
' enabled: it is 0 or 1 from the row count, 2 during add or copy, and 3 during edit. Option
' Compare Text makes string comparisons with = and Select Case case-insensitive.
Option Compare Text
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Public Class CL_frmCostList
    Private WithEvents List As New CL_clsCostList
    Private Sub GridList()
        With New Libs.JS_GridLayout
            .GridID = MyBase.MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' The grid and the action bar are both pointed at the freshly loaded binding source, so
    ''' navigating in one moves the other and the bound text boxes.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' The find bar is set up and runs its first search before the text boxes are bound, so the
    ''' first list is loaded by the find bar's FindClick handler.
    ''' </summary>
    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MyBase.MenuAllow.MenuID & ".xlsx"
            .FindLoad(MyBase.MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        txtCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))
        txtCostName1.DataBindings.Add(New Binding("Text", List.ListBind, "CostName1", True))
        txtCostName2.DataBindings.Add(New Binding("Text", List.ListBind, "CostName2", True))

        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' ListWrite pushes pending edits into the row before validation. Both fields are validated
    ''' before either result is checked, so both text boxes get their error marks in one pass. A
    ''' duplicate ID puts the error icon on the left of txtCostID and blocks the save.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        Dim b1 As Boolean = JS_ErrorValidate(txtCostID)
        Dim b2 As Boolean = JS_ErrorValidate(txtCostName1)


        If b1 Or b2 Then Return False

        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtCostID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtCostID, "Mã mục phí bị trùng.")
            Return False
        End If

        Return True
    End Function


    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If MyBase.Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridList()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Each reload resets the status to 1 if rows exist, or 0 if the list is empty.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    ''' <summary>
    ''' In modal use, Enter or a double-click returns the current cost ID through MenuAllow.EntryID
    ''' and closes the form with OK.
    ''' </summary>
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If MyBase.Modal Then
                MyBase.MenuAllow.EntryID = txtCostID.Text
                MyBase.DialogResult = DialogResult.OK
            End If
        End If
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 Then
            If MyBase.Modal Then
                MyBase.MenuAllow.EntryID = txtCostID.Text
                MyBase.DialogResult = DialogResult.OK
            End If
        End If
    End Sub


    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel" : List.ListImp()
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MyBase.MenuAllow.EntryID = txtCostID.Text
        MyBase.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Opens the ID change dialog with the current ID and the text box's maximum length. On OK, the
    ''' new ID only replaces the text in txtCostID.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New AP.CL_frmReID
            .CLID = MyBase.MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtCostID.Text
            .MaxLen = txtCostID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                txtCostID.Text = .ID2
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The active filter is turned off before the row is added, so the filter cannot hide the
        ' new row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtCostID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row whose ID is "ZZZ" cannot be deleted here.
        If txtCostID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            ' Example: with 5 rows, deleting index 4 leaves 4 rows. Since 4 >= 4, the cursor moves
            ' to the new last row and does not point past the end.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3 : List.ListEdit() : txtCostName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub


    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The unsaved new row is still counted at this point. Example: 1 existing row plus
                ' the new one gives a count of 2, so the status becomes 1. A lone new row gives a
                ' count of 1, so the status becomes 0.
                If List.ListCount() > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3
                iStatus = 1
                ' During edit, ListEdit is called again to leave edit mode.
                List.ListEdit()
        End Select

        ' After an undo, the cursor goes back to the row that was current before the add or edit
        ' began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID change button works only while browsing (status 1) and only with edit permission.
        ' The grid filter is active only in status 0 or 1.
        btnID.Enabled = IIf(iStatus = 1, MyBase.MenuAllow.IsEdit, False)
        dgcList.Enabled = MyBase.CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = MyBase.CanClose

        ' The ID cannot be typed over while editing. It can be changed only through the ID change
        ' button, which is enabled only while browsing.
        If iStatus = 3 Then
            txtCostID.Enabled = False
        End If
    End Sub


    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    ''' <summary>
    ''' Copy obeys the same AddEnable gate as Add, so the menu item and the N shortcut cannot bypass
    ''' it.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtCostID.Focus()

    End Sub

End Class
