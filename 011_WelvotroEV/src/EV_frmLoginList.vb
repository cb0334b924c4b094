' Maintains the lookup logins in a grid plus detail fields, all bound to List.ListBind. The find
' bar passes its where clause to DataFind, which reloads List and rebinds the grid and the action
' bar. iStatus drives the screen: 0 when there are no rows, 1 when browsing, 2 when adding and 3
' when editing. Add, edit, save, delete and undo set it, and StatusChanged enables controls from
' it. Saving runs the BefSave checks before List.ListSave.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

''' <summary>
''' Tài khoản tra cứu hóa đơn: the logins with which a customer (ObjectID) looks up the e-invoices
''' issued to it, and whether the invoice is mailed to it when issued.
''' </summary>
Public Class EV_frmLoginList
    Private Property List As New EV_clsLoginList

    ''' <summary>
    ''' Each search reloads List and gives the grid and the action bar the same binding source
    ''' again.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' The field bindings are added once, at load. The password boxes are not bound; their text is
    ''' handed to List only on save.
    ''' </summary>
    Private Sub DataBind()
        With JS_FindBar1
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        txtLoginID.DataBindings.Add(New Binding("Text", List.ListBind, "LoginID", True))
        txtLoginName.DataBindings.Add(New Binding("Text", List.ListBind, "LoginName", True))
        txtLoginEmail.DataBindings.Add(New Binding("Text", List.ListBind, "LoginEmail", True))
        txtObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        chkIsMailSend.DataBindings.Add(New Binding("Checked", List.ListBind, "IsMailSend", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' Old error marks are cleared first. ListWrite moves typed values into the row before
    ''' ListExists checks it, and iSave tells List whether this is an add (2) or an edit (3).
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or runs every check, so every empty field is marked at once.
        If JS_Funs.JS_ErrorValidate(txtLoginID, "") Or
           JS_Funs.JS_ErrorValidate(txtLoginName, "") Or
           JS_Funs.JS_ErrorValidate(txtObjectID, "") Then Return False
        ' A password is entered, and confirmed, only when adding.
        If iStatus = 2 Then
            If JS_Funs.JS_ErrorValidate(txtLoginPass1, "") Then Return False
            If Not txtLoginPass1.Text.Equals(txtLoginPass2.Text) Then
                JS_ErrorPro.SetError(txtLoginPass2, "Mật khẩu xác nhận không khớp.")
                Return False
            End If
        End If
        ' The duplicate check runs only after the required fields pass.
        If List.ListExists() Then
            JS_ErrorPro.SetError(txtLoginID, "Tài khoản bị trùng.")
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        DataBind()
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus becomes 1 when rows were loaded and 0 when the list is empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' The new row becomes the current one, and iStatus 2 enables the login and password boxes.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        List.ListBind.MoveLast()
        iStatus = 2
        txtLoginID.Focus()
    End Sub

    ''' <summary>
    ''' The row is removed from the binding only after the server delete succeeds. If the old index
    ''' is still in range the position stays there, otherwise it moves to the last row. For example,
    ''' deleting index 4 of 5 rows leaves 4 rows, so the position moves to index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        List.LoginID = txtLoginID.Text
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount() > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtLoginName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        ' When editing, the password boxes are empty and the procedure keeps the stored password.
        List.LoginPass = txtLoginPass1.Text
        ' AcceptChanges runs only on success, so after a failed save the row keeps its pending
        ' changes for Undo.
        If List.ListSave() Then
            List.ListData.AcceptChanges()
            iStatus = 1
        End If
    End Sub

    ''' <summary>
    ''' Undo of an add removes the new row; undo of an edit rejects the changes of the whole table.
    ''' Both then go back to the row that was current before the action.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                iStatus = IIf(List.ListCount() > 0, 1, 0)
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The password boxes are cleared on every change, so a typed password never carries over.
        txtLoginPass1.Text = ""
        txtLoginPass2.Text = ""
        ' The grid and find bar follow CanClose, so the user cannot move to another row or search
        ' while CanClose is false.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' The login and its password are entered only when adding.
        txtLoginID.Enabled = iStatus = 2
        txtLoginPass1.Enabled = iStatus = 2
        txtLoginPass2.Enabled = iStatus = 2
    End Sub
End Class
