''' <summary>
''' Edits one task: Load copies the caller-set properties into the controls, and Save validates the
''' text, then passes the edited values and both row IDs to List.TaskSave, closing with OK only when
''' that returns True.
''' </summary>
Public Class AP_frmTask
#Region "Properties"
    Public Property iRowID As Integer
    Public Property pRowID As Integer
    Public Property Tasks As String
    Public Property IsAlert As Boolean
    Public Property DeadLine As Date
    Public Property List As AP_clsTask
#End Region
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        iStatus = 1

        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True

        txtTasks.Text = Tasks
        chkIsAlert.Checked = IsAlert
        cldDeadLine.DateTime = DeadLine
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' A True result from this check stops the save and leaves the form open.
        If Libs.JS_Funs.JS_ErrorValidate(Me.txtTasks, "") Then Exit Sub

        If List.TaskSave(Me.iRowID, Me.pRowID, Me.txtTasks.Text, Me.chkIsAlert.Checked, Me.cldDeadLine.DateTime) Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
