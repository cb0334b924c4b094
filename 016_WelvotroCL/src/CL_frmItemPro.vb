' Shows a list grid of items and, below it, a detail grid for the list row currently selected,
' both fed by the shared CL_clsItemPro instance in List. txtProperID is bound to the list's
' ProperID, so moving to another list row changes its text, reloads the detail, and refreshes the
' action-bar buttons. Add, edit and double-click open CL_frmItemProV on that same List and reload
' the detail when it returns OK.
Option Compare Text
Imports Welvotro.Libs

Public Class CL_frmItemPro
    Private Property List As CL_clsItemPro = New CL_clsItemPro
    Private Sub GridView()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        ' Users cannot sort the list grid, so its rows stay in data-source order.
        dgvList.OptionsCustomization.AllowSort = False
        With New JS_GridLayout
            ' The "D" suffix gives the detail grid a layout ID separate from the list grid's.
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
    End Sub
    Private Sub ListLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub ListBind()
        txtProperID.DataBindings.Add(New Binding("Text", List.ListBind, "ProperID", True))
    End Sub
    ''' <summary>
    ''' Changes are allowed only when ProperID starts with "L", and edit and delete also need at
    ''' least one detail row. For example, "L01" with no detail rows enables only Add, if MenuAllow
    ''' permits it, while "A01" disables all three.
    ''' </summary>
    Private Sub LockEdit()
        If txtProperID.Text.StartsWith("L") Then
            JS_ActionBar1.AddEnable = MenuAllow.IsAdd
            JS_ActionBar1.EditEnable = MenuAllow.IsEdit AndAlso List.DetailData.Rows.Count > 0
            JS_ActionBar1.DelEnable = MenuAllow.IsDel AndAlso List.DetailData.Rows.Count > 0
        Else
            JS_ActionBar1.AddEnable = False
            JS_ActionBar1.EditEnable = False
            JS_ActionBar1.DelEnable = False
        End If
    End Sub
    Private Sub DetailLoad()
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailBind
        LockEdit()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        ListLoad()
        ' Binding runs after ListLoad so that List.ListBind is already filled.
        ListBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuImp", "Nhận dữ liệu từ Excel (Import)", "Imp", My.Resources.Notes2)
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = 1
        LockEdit()
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Dim frm As New CL_frmItemProV
        ' A new detail is prepared before the dialog opens, whereas edit opens the dialog without
        ' this call.
        List.DetailAdd()
        With frm
            .List = List
            If .ShowDialog(Me) = DialogResult.OK Then DetailLoad()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        With New CL_frmItemProV
            .List = List
            If .ShowDialog(Me) = DialogResult.OK Then DetailLoad()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The detail is reloaded only when DetailDel reports success.
        If List.DetailDel() Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Imp"
                With New AP_ImportExcel
                    ' After the import dialog returns OK, List.Excel loads the data behind a wait
                    ' form.
                    .Excel = "CLIPR.xlsx"
                    If .ShowDialog() = DialogResult.OK Then
                        JS_WaitFormShow()
                        List.Excel()
                        DetailLoad()
                        JS_WaitFormClose()
                    End If
                End With
        End Select
    End Sub
    Private Sub txtProperID_TextChanged(sender As Object, e As EventArgs) Handles txtProperID.TextChanged
        DetailLoad()
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 Then
            ' A double-click on a list row obeys the same permission as the Add button.
            If JS_ActionBar1.AddEnable = False Then Exit Sub
            List.DetailAdd()
            With New CL_frmItemProV
                .List = List
                If .ShowDialog(Me) = DialogResult.OK Then DetailLoad()
            End With
        End If
    End Sub
    Private Sub dgvDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvDetail.RowCellClick
        If e.Clicks > 1 Then
            If JS_ActionBar1.EditEnable = False Then Exit Sub
            With New CL_frmItemProV
                .List = List
                If .ShowDialog(Me) = DialogResult.OK Then DetailLoad()
            End With
        End If
    End Sub
End Class
