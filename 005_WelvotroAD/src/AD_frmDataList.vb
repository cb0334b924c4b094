' Lists the customer connections of one group and edits them through bound editors. The grid, the
' action bar and the editors all share List.ListBind, so moving in the grid moves the editors.
' iStatus holds the mode: DataFind sets 1 when rows exist and 0 when none do, Add sets 2, Edit
' sets 3, and a successful save sets 1 again. StatusChanged enables controls from that value. The
' maintenance, re-index and backup buttons all run through RunTask.
Option Compare Text
Imports Welvotro.Libs

''' <summary>
''' The customer connection list (menu CNN) over AD_clsDataList: add, edit, delete and save a
''' connection, and run maintenance, re-indexing or a backup on the selected customer's database.
''' </summary>
Public Class AD_frmDataList
    Private Property List As New AD_clsDataList

    Private Sub GridView()
        Dim layout As New JS_GridLayout
        With layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        ' The grid only displays and selects rows; values are changed through the bound editors.
        dgvList.OptionsBehavior.Editable = False
    End Sub

    Private Sub DataFind()
        List.GroupCode = txtGroupCode.Text
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        ' 1 when the group has rows, 0 when it is empty; StatusChanged enables the controls from
        ' this value.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub DataBind()
        ' Bindings are added only once, because a second call would add another binding for the
        ' same property.
        If txtCustomerID.DataBindings.Count > 0 Then Exit Sub
        txtCustomerID.DataBindings.Add(New Binding("Text", List.ListBind, "CustomerID", True))
        txtSqlData.DataBindings.Add(New Binding("Text", List.ListBind, "SqlData", True))
        txtObjData.DataBindings.Add(New Binding("Text", List.ListBind, "ObjData", True))
        cldExpDate.DataBindings.Add(New Binding("EditValue", List.ListBind, "ExpDate", True))
        txtBakFolder.DataBindings.Add(New Binding("Text", List.ListBind, "BakFolder", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' The current mode (2 for add, 3 for edit) is passed to List before ListWrite and before
        ' the checks below.
        List.SaveCode = iStatus
        List.ListWrite()
        ' Or, not OrElse, so both boxes are checked and each empty one gets its own error mark.
        If JS_Funs.JS_ErrorValidate(txtCustomerID, "") Or JS_Funs.JS_ErrorValidate(txtSqlData, "") Then Return False
        ' The duplicate check runs after ListWrite, so it sees the values just written.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetError(txtCustomerID, "Mã dữ liệu bị trùng.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs one of RunMaint, RunIndex, RunBackup on the current customer and tells the result.
    ''' </summary>
    Private Sub RunTask(ByVal task As Func(Of Boolean), ByVal title As String)
        ' With no customer selected, nothing runs and no message is shown.
        If txtCustomerID.Text.Equals("") Then Exit Sub
        List.CustomerID = txtCustomerID.Text
        List.FolderPath = txtBakFolder.Text
        JS_Funs.JS_WaitFormShow()
        ' The task is a method of List, so it works on the CustomerID and FolderPath set just
        ' above.
        Dim ok As Boolean = task()
        JS_Funs.JS_WaitFormClose()
        ' The button caption serves as the title: a button captioned Backup gives "Backup: đã
        ' xong." on success.
        JS_Funs.JS_ShowAlert(Me, IIf(ok, title & ": đã xong.", title & ": không thực hiện được."), "Thông báo . . .")
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataFind()
        DataBind()
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        DataFind()
    End Sub

    Private Sub btnMaint_Click(sender As Object, e As EventArgs) Handles btnMaint.Click
        RunTask(AddressOf List.RunMaint, btnMaint.Text)
    End Sub

    Private Sub btnIndex_Click(sender As Object, e As EventArgs) Handles btnIndex.Click
        RunTask(AddressOf List.RunIndex, btnIndex.Text)
    End Sub

    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        RunTask(AddressOf List.RunBackup, btnBackup.Text)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtCustomerID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtSqlData.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then DataFind()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        ' Commits the pending edit of the bound row to the table before ListSave writes it.
        List.ListBind.EndEdit()
        If List.ListSave() Then
            ' Marks the saved rows unchanged so they are not treated as pending again.
            List.ListData.AcceptChanges()
            iStatus = 1
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reloads from the source instead of rolling back in memory, so unsaved edits and
        ' added rows are dropped.
        DataFind()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        txtGroupCode.Enabled = CanClose
        btnLoad.Enabled = CanClose
        ' The database tasks are enabled only in browse mode (1). They stay off while an add or
        ' edit is open or when the list is empty.
        btnMaint.Enabled = iStatus = 1
        btnIndex.Enabled = iStatus = 1
        btnBackup.Enabled = iStatus = 1
        ' The customer ID, the value the duplicate check guards, is locked while an existing row
        ' is edited.
        txtCustomerID.Enabled = iStatus <> 3
    End Sub
End Class
