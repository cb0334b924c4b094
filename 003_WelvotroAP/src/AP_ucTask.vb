' Shows one task's log, messages, references and subtasks as tabs, each with a grid bound to data
' held by the Task object. DataLoad is the entry point: Task's flags decide which tabs are
' visible, the first call lays out all four grids, and then only the selected tab's data is
' fetched. Once IsLoaded is set, switching tabs runs DataLoad again, so a tab's data is fetched
' again each time it is shown. Adding, editing and deleting tasks keep FlowPanel from closing on
' outer clicks while they run, then reload the task grid on success.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class AP_ucTask
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property FlowPanel As New DevExpress.Utils.FlyoutPanel
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Task As New AP_clsTasks
    ''' <summary>
    ''' Set True after the first DataLoad has laid out the grids; it guards that one-time layout and
    ''' makes the tab-change handler do nothing before DataLoad has run.
    ''' </summary>
    Private Property IsLoaded As Boolean = False
    Public Sub DataLoad()
        pageMsg.PageVisible = Task.IsMsg
        pageTask.PageVisible = Task.IsTask
        pageRef.PageVisible = Task.IsRef
        If IsLoaded = False Then
            GridTask() : GridLog() : GridMsg() : GridRef()
            IsLoaded = True
        End If
        ' Only the selected tab's data is loaded here; the other tabs load when they are selected.
        Select Case tabTask.SelectedTabPage.Name
            Case pageLog.Name : LogLoad()
            Case pageTask.Name : TaskLoad()
            Case pageMsg.Name : MsgLoad()
            Case pageRef.Name : RefLoad()
        End Select
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then Return
        ' If this changes the selected page, the resulting SelectedPageChanged event is ignored
        ' because IsLoaded is still False.
        tabTask.SelectedTabPage = pageTask
    End Sub
#Region "Log"
    Private Sub GridLog()
        dgcLog.Dock = DockStyle.Fill
        ' Each grid gets its own GridID, so JS_GridLayout configures each grid view separately.
        With New JS_GridLayout
            .GridID = "ADLG"
            .GridView = dgvLog
            .Layout()
        End With
    End Sub
    Private Sub LogLoad()
        Task.LogLoad()
        dgcLog.DataSource = Task.LogData
    End Sub
#End Region
#Region "Msg"
    Private Sub GridMsg()
        dgcMsg.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "MsgA"
            .GridView = dgvMsg
            .Layout()
        End With
    End Sub
    Private Sub MsgLoad()
        Task.MsgLoad()
        dgcMsg.DataSource = Task.MsgData
    End Sub
#End Region
#Region "Reference"
    Private Sub GridRef()
        dgcRef.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "TaskR"
            .GridView = dgvRef
            .Layout()
        End With
    End Sub
    Private Sub RefLoad()
        Task.RefLoad()
        dgcRef.DataSource = Task.RefData
    End Sub
    Private Sub dgvRef_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvRef.RowCellClick
        ' Only a double click (Clicks greater than 1) opens the referenced entry.
        If e.Clicks > 1 Then
            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                .MenuID = CStr(dgvRef.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgvRef.GetRowCellValue(e.RowHandle, "EntryID"))
            End With
            ' A reference whose TransID equals this task's own MenuID is not opened through
            ' AP_Menu.
            If Task.MenuID.Equals(MenuAllow.MenuID) = False Then AP_Menu.MenuMdi(MenuAllow)
        End If
    End Sub
#End Region
#Region "Task"
    Private Sub GridTask()
        dgcTasks.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "TaskT"
            .GridView = dgvTasks
            .Layout()
        End With
    End Sub
    Private Sub TaskLoad()
        Task.TaskLoad()
        dgcTasks.DataSource = Task.TaskBind
        ' Adding needs a non-empty MRowID; editing and deleting also need at least one task row,
        ' so a non-empty MRowID with zero rows enables only Add.
        btnAdd.Enabled = Task.MRowID.Equals("") = False
        btnEdit.Enabled = Task.MRowID.Equals("") = False AndAlso Task.TaskBind.Count > 0
        btnDel.Enabled = btnEdit.Enabled
    End Sub
    Private Sub btnAdd1_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' Keeps the flyout open while the modal form takes the clicks; closing on outer clicks is
        ' restored once the dialog is disposed.
        FlowPanel.Options.CloseOnOuterClick = False
        Using frm As New AP_frmTasks
            frm.Row = Task.TaskAdd
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then TaskLoad()
        End Using
        FlowPanel.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim Row As DataRow = Task.TaskPosition()
        ' Only the row's creator may edit it; anyone else's click returns without a message.
        If Row("CreatorID").Equals(JS_LoginID) = False Then Exit Sub
        FlowPanel.Options.CloseOnOuterClick = False
        Using frm As New AP_frmTasks
            frm.Row = Task.TaskPosition()
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then TaskLoad()
        End Using
        FlowPanel.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        Dim Row As DataRow = Task.TaskPosition()
        If Row("CreatorID").Equals(Libs.JS_LoginID) = False Then Exit Sub
        ' Answering No ends the handler before the flyout option changes or any SQL runs.
        If JS_MsgBox("Anh/Chị có muốn xóa không?", vbYesNo, JS_MsgImage.Question, JS_MsgButton.Default) = Windows.Forms.DialogResult.No Then Exit Sub
        FlowPanel.Options.CloseOnOuterClick = False
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "DELETE FROM AP_tblTask WHERE (RowID=@RowID)"
            .SqlParaClear()
            .SqlParaAdd("@RowID", Row("RowID"))
            ' The grid is reloaded only when ExecNonTrans reports success.
            If .ExecNonTrans Then TaskLoad()
        End With
        FlowPanel.Options.CloseOnOuterClick = True
    End Sub
    Private Sub tabTask_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabTask.SelectedPageChanged
        ' Ignores tab changes that happen before the first DataLoad.
        If IsLoaded = False Then Exit Sub
        DataLoad()
    End Sub
#End Region
End Class
