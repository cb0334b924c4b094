' Edits one task held in a DataRow that the caller supplies. Loading configures the date editor,
' fills the assignee lookup and copies the row's AssignTo, TaskText and TaskDate into the editors.
' Saving validates, writes the editors back into the same row and sets DialogResult to OK only
' when TaskSave succeeds.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Public Class AP_frmTasks
    Inherits Libs.JS_Form

    Public Property Row As DataRow

    Private Property Tasks As New AP_clsTasks

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        '#1 SET STATUS = EDIT
        Me.iStatus = 1

        '#2 CONFIG
        With Me.cldTaskDate.Properties
            .EditFormat.FormatString = "dd/MM/yyyy hh:mm tt"
            .DisplayFormat.FormatString = "dd/MM/yyyy hh:mm tt"
            .Mask.EditMask = "dd/MM/yyyy hh:mm tt"
            .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
            .VistaEditTime = DevExpress.Utils.DefaultBoolean.True
            .CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        End With

        '#3 LOAD
        With New Welvotro.CL.AD_slkUserList
            .Search = Me.slkAssignTo
            ' Only users with IsLocked=0 are offered for assignment.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With


        '#view
        With Me.JS_ActionBar1
            .SaveEnable = True
            .CloseEnable = True
        End With


        '#EDIT DATA
        With Me.Row
            Me.slkAssignTo.Text = .Item("AssignTo")
            Me.txtTaskText.Text = .Item("TaskText")
            Me.cldTaskDate.DateTime = .Item("TaskDate")
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Checks stop at the first failure, so the assignee is checked only once the task text
        ' passes.
        If Libs.JS_Funs.JS_ErrorValidate(Me.txtTaskText, "") Then Exit Sub
        If Libs.JS_Funs.JS_ErrorValidate(Me.slkAssignTo, "") Then Exit Sub

        ' The row is changed before saving, so if TaskSave fails it keeps the edited values and
        ' the dialog stays open.
        With Me.Row
            .Item("AssignTo") = Me.slkAssignTo.Text
            .Item("TaskText") = Me.txtTaskText.Text
            .Item("TaskDate") = Me.cldTaskDate.DateTime
        End With

        If Tasks.TaskSave(Me.Row) Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
