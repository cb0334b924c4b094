' Lists vehicle weighing tickets and drives check-in, check-out, merge, employee assignment,
' weigh-out clearing, deletion and printing for them. Every action shares the single List object,
' and the check-in and check-out dialogs receive that same instance, so they work on the rows
' bound here. Loading sets up the grids, the find bar and a hidden text box bound to the current
' row's mRowID. When that text changes, the item grid reloads. iStatus records whether the list
' has rows and gates the Task, Merge, Emp and Del buttons.
Option Compare Text
Imports Welvotro.AP.Func
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs

Public Class SS_frmWeighing
    ''' <summary>
    ''' Holds the ticket rows (ListData/ListBind) and the item rows (ItemData) for the current
    ''' ticket, and is shared with child dialogs.
    ''' </summary>
    Private Property List As New SS_clsWeighting
#Region "Private"
    Private Sub IniGrid()
        List.MenuID = MenuAllow.MenuID
        dgcList.Dock = DockStyle.Fill
        ' The ticket grid's layout is keyed by the menu ID, and the item grid's by the same ID
        ' with "I" appended.
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID & "I"
            .BandGrid = dgbItem
            .Layout()
        End With
        With JS_ActionBar1
            .IsAllow = False
            .IsLockControl = True
            .IsShowAlert = True
        End With
        ' The default filters keep tickets whose Weight2 is still 0 and whose BranchID matches the
        ' login branch.
        Dim fb1 As New JS_Find 'Chưa cân ra
        With fb1
            .DataField = "Weight2"
            .DataFunc = "="
            .DataValue = 0
        End With
        Dim fb2 As New JS_Find
        With fb2
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .FindDefaultAdd(fb1)
            .FindDefaultAdd(fb2)
            .IsLockNoneFind = True
            .DockPanel = DockPanel1
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Zero width hides the box but keeps its binding, so moving to another ticket changes its
        ' text and fires TextChanged, which reloads the items.
        txtMRowID.Width = 0
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "mRowID", True))
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        'Check quyền
        btnCheckin.Enabled = MenuAllow.IsAdd
        ' Check-out needs both add and edit rights, and the scan box is enabled only when
        ' check-out is.
        btnCheckOu.Enabled = MenuAllow.IsAdd AndAlso MenuAllow.IsEdit
        txtScanID.Enabled = btnCheckOu.Enabled

    End Sub
    ''' <summary>
    ''' Reloads the ticket list for the given filter and rebinds both the grid and the action bar to
    ''' the refreshed binding source.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub ItemLoad()
        ' The binding added during Load can raise TextChanged before the form is shown, so item
        ' loading waits until Activated sets IsShowed.
        If IsShowed = False Then Exit Sub
        List.ItemLoad()
        dgcItem.DataSource = List.ItemData
    End Sub
    ''' <summary>
    ''' Looks up the scanned ticket and opens the weigh-out dialog on it. The scan box is cleared
    ''' unless that dialog is cancelled, which leaves it ready for the next scan.
    ''' </summary>
    Private Sub CheckOu()
        JS_ActionBar1.MsgClear()
        If JS_ErrorValidate(txtScanID, "") Then Exit Sub
        'Process
        List.ListCheckou(txtScanID.Text)
        ' A count of zero means no ticket matched the scanned text, so only a message is shown.
        If List.ListCount <= 0 Then
            JS_ActionBar1.MsgSet = "Không tìm thấy phiếu cân xe: " & txtScanID.Text
        Else
            List.ListEdit()
            ItemLoad()
            With New SS_frmWeighing2
                .List = List
                .MenuAllow = MenuAllow.Clone
                If .ShowDialog(Me) <> System.Windows.Forms.DialogResult.Cancel Then txtScanID.Text = ""
            End With
        End If
    End Sub
#End Region

#Region "Control"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        IsShowed = True
        ItemLoad()
        txtScanID.Focus()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
    End Sub

    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' iStatus is 1 when at least one ticket row exists and 0 otherwise.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        JS_ActionBar1.MsgClear()
        Select Case e.Button.Properties.Tag
            Case "Setup"
                ' Setup is governed by the separate "ADS" menu rights for the current user and
                ' branch, not by this form's rights.
                Dim m1 As New JS_MenuAllow
                With m1
                    .MenuID = "ADS"
                    .UserID = JS_LoginID
                    .BranchID = JS_BranchID
                    .AllowGet()
                    If .IsRun = False Then
                        JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OK)
                        Exit Sub
                    End If
                End With
                With New SS_frmSetup2
                    .MenuAllow = m1
                    .ShowDialog(Me)
                End With

            Case "Task"
                If iStatus <> 1 Then Exit Sub
                Dim taskInfo As New AP.AP_clsTasks
                With taskInfo
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMRowID.Text
                    .IsMsg = False
                    .IsRef = False
                    .IsTask = True
                End With
                AP_ShowTaskPanel(taskInfo)
            Case "Merge"
                If MenuAllow.IsEdit = False Then Exit Sub
                If iStatus <> 1 Then Exit Sub
                List.ListEdit()
                With New SS_frmWeighingMerge
                    ' The target ticket reaches the merge form through MRowID on the ParaFR of the
                    ' cloned MenuAllow.
                    Dim mRow As DataRow = List.ListPosition
                    .MenuAllow = MenuAllow.Clone
                    .MenuAllow.ParaFR.MRowID = mRow("mRowID")
                    .ShowDialog(Me)
                End With
            Case "Emp"
                If MenuAllow.IsEdit = False Then Exit Sub
                If iStatus <> 1 Then Exit Sub
                List.ListEdit()
                With New SS_frmWeighingEmp
                    Dim mRow As DataRow = List.ListPosition
                    .MenuAllow = MenuAllow.Clone
                    .MenuAllow.ParaFR.MRowID = mRow("mRowID")
                    .WeighingRow = mRow
                    .ShowDialog(Me)
                End With
            Case "Del"
                If iStatus <> 1 Then Exit Sub
                If MenuAllow.IsDel = False Then Exit Sub
                If AP_ConfirmAlert() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                ' This clears the weigh-out instead of deleting the ticket. Setting Weight2 back
                ' to 0 makes the row match the default "not weighed out" filter again. EndEdit
                ' commits the edit before ListSave2 persists it.
                Dim mRow As DataRow = List.ListPosition
                mRow("Weight2") = 0
                mRow.EndEdit()
                If List.ListSave2() Then
                    JS_ShowAlert(Me, "Đã xóa dữ liệu cân ra.", "Thông báo . . .")
                End If
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub btnCheckin_Click(sender As Object, e As EventArgs) Handles btnCheckin.Click
        With New SS_frmWeighing1
            .List = List
            .MenuAllow = MenuAllow.Clone
            .ShowDialog()
        End With
    End Sub

    Private Sub btnCheckOu_Click(sender As Object, e As EventArgs) Handles btnCheckOu.Click
        CheckOu()
    End Sub
    ''' <summary>
    ''' Pressing Enter in the scan box runs the same check-out path as the button.
    ''' </summary>
    Private Sub txtScanID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtScanID.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        CheckOu()

    End Sub

    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ItemLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        If List.ListCount <= 0 Then Exit Sub
        Dim mRow As DataRow = List.ListPosition
        With New SS_prtWeighing
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.ParaFR.EntryID = mRow("mRowID")
            ' The ticket counts as checked when it has a weigh-out weight or the item grid has any
            ' rows.
            .MenuAllow.ParaFR.IsChecked = mRow("Weight2") > 0 OrElse dgbItem.RowCount > 0
            .ShowDialog()
        End With


    End Sub

    ''' <summary>
    ''' Deletion is refused for weighed-out tickets: a nonzero Weight2 sets a message and marks the
    ''' sender's Tag as "Deny".
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        List.ListEdit()
        Dim mRow As DataRow = List.ListPosition
        If mRow("Weight2") = 0 Then Exit Sub
        JS_ActionBar1.MsgSet = "Phiếu này đã cân ra, không được xóa."
        sender.Tag = "Deny"
    End Sub
  
    ''' <summary>
    ''' Only after ListDel succeeds is the row removed from the binding and the change accepted. The
    ''' cursor then returns to the old position if it still exists. For example, with 5 rows and
    ''' index 4 deleted, 4 is not below the new count of 4, so it moves to the last row, index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel = False Then Exit Sub
        List.ListBind.RemoveAt(JS_ActionBar1.Position)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
    End Sub
#End Region
End Class
