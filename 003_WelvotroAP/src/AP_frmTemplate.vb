' Drives AP_clsTemplate from an entry form. Me_Load lays out the grid, loads the list and binds
' the edit fields to List.ListBind. The action bar's events then set iStatus: 0 with no rows, 1
' after a load or save, 2 after Add, and 3 after Edit. Save passes iStatus to the list as iSave,
' validates, then saves the current row; delete and undo reload the whole list from the server.
Option Compare Text
Imports Welvotro.Libs

''' <summary>
''' The pattern of an entry screen (menu TEMP2): the list of AP_tblTemplate rows with add, edit,
''' delete, save and undo through the action bar.
''' </summary>
Public Class AP_frmTemplate
    Private Property List As New AP_clsTemplate

    Private Sub GridView()
        Dim layout As New JS_GridLayout
        With layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        ' Read-only grid; edits go through the bound fields.
        dgvList.OptionsBehavior.Editable = False
    End Sub

    Private Sub DataFind()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        ' Every reload resets iStatus from the row count, which ends any add or edit in progress.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub DataBind()
        ' Bindings go on ListBind rather than ListData, so they survive the table swap in each
        ' DataFind and are added just once.
        If txtTemplateID.DataBindings.Count > 0 Then Exit Sub
        txtTemplateID.DataBindings.Add(New Binding("Text", List.ListBind, "TemplateID", True))
        txtTemplateName.DataBindings.Add(New Binding("Text", List.ListBind, "TemplateName", True))
        cldEntryDate.DataBindings.Add(New Binding("EditValue", List.ListBind, "EntryDate", True))
        calAmount.DataBindings.Add(New Binding("EditValue", List.ListBind, "Amount", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.iSave = iStatus
        ' EndEdit pushes the field values into the row before it is validated and saved.
        List.ListBind.EndEdit()
        ' Or, not OrElse, so both fields are validated and each gets its own error mark.
        If JS_Funs.JS_ErrorValidate(txtTemplateID, "") Or JS_Funs.JS_ErrorValidate(txtTemplateName, "") Then Return False
        ' Only a new row is looked up; during an edit the TemplateID field is locked.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetError(txtTemplateID, "Mã bị trùng.")
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' AP_Menu opens TEMP2 without the rights check: the login's rights on the menu are read here.
        MenuAllow.UserID = JS_Common.JS_LoginID
        MenuAllow.AllowGet()
        ' Rights are read above before GridView and DataFind use MenuAllow.
        GridView()
        DataFind()
        DataBind()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtTemplateID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtTemplateName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then DataFind()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        If List.ListSave() Then
            ' Marks the local rows unchanged once the server has accepted the row.
            List.ListData.AcceptChanges()
            iStatus = 1
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reloads from the server, dropping an unsaved new row or edit.
        DataFind()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' TemplateID is the key ListSave sends, so it is locked while editing.
        If iStatus = 3 Then txtTemplateID.Enabled = False
    End Sub
End Class
