' Loads the framework settings for the current menu's transaction, binds their fields to the
' editors once, and lets root users edit and save them from the action bar. Reloading sets iStatus
' back to 1, so Save and Undo both leave edit status 3.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common


Public Class SM_frmFrameworkSQ
    Inherits JS_Form

    ''' <summary>
    ''' Set True only after a successful save, so callers can tell whether settings were written.
    ''' </summary>
    Public Property IsChanged As Boolean
    Private Property List As New AP.AP_clsFramework

#Region "Private Method"
    Private Sub DataLoad()
        List.TransID = MenuAllow.MenuID
        List.DataLoad()
        iStatus = 1
    End Sub
    Private Sub ListBind()
        ' The guard tests one bound control, so repeat calls never add duplicate bindings.
        If nudtChangeQty.DataBindings.Count > 0 Then Return
        txtTransName.DataBindings.Add("Text", List.ListBind, "TransName1", True)
        nudtChangeQty.DataBindings.Add("Value", List.ListBind, "tChangeQty", True)
        nudtChangeUnit.DataBindings.Add("Value", List.ListBind, "tChangeUnit", True)
        nudtPerClosed.DataBindings.Add("Value", List.ListBind, "tPerClosed", True)
        nudcFarDueDebt.DataBindings.Add("Value", List.ListBind, "cFarDueDebt", True)

        nudvPrintMenu.DataBindings.Add("Value", List.ListBind, "vPrintMenu", True)
        nudvPrintStatus.DataBindings.Add("Value", List.ListBind, "vPrintStatus", True)
    End Sub
#End Region

#Region "Control Action"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IsChanged = False

        DataLoad()
        ListBind()
        JS_ActionBar1.EditEnable = JS_IsRootUser
    End Sub

#Region "Action bar"

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' On failure nothing reloads, so the edited values stay on screen.
        If List.ListSave Then
            IsChanged = True
            DataLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' Edit stays enabled only at status 1 and only for root users.
        JS_ActionBar1.EditEnable = iStatus = 1 AndAlso JS_IsRootUser
    End Sub

#End Region

#End Region

End Class
