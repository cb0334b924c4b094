' Maintains a list of marital-status records in a grid with bound detail fields, and in modal use
' acts as a picker that returns the chosen ID through MenuAllow.EntryID. DataFind loads rows from
' CL_clsMaritalList by the find bar's where clause, then points the grid and the action bar at the
' same ListBind. DataBind points the text boxes at that ListBind too, so all of them share one
' current row. The handlers drive iStatus: 0 with no rows, 1 browsing, 2 adding or copying, 3
' editing. Save runs BefSave's checks before ListSave, and Undo either drops an unsaved new row or
' rejects edits.
Option Compare Text
Imports Welvotro.Libs

Public Class CL_frmMaritalList
    Private Property List As New CL_clsMaritalList

    Private Sub GridView()
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

    End Sub

    ''' <summary>
    ''' The grid and the action bar get the same ListBind, so moving in one moves the current row
    ''' for the other.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        ' With rows present the dock panel auto-hides; an empty list keeps it visible.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        ' These bindings follow ListBind's current row and are added once, at load.
        txtMaritalID.DataBindings.Add(New Binding("Text", List.ListBind, "MaritalID", True))
        txtMaritalName1.DataBindings.Add(New Binding("Text", List.ListBind, "MaritalName1", True))
        txtMaritalName2.DataBindings.Add(New Binding("Text", List.ListBind, "MaritalName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub


    Private Function BefSave() As Boolean
        'Xử lý trước khi lưu dữ liệu
        '   - Trả lại giá trị TRUE hoặc FALSE, TRUE thì xử lý hàm SAVE nếu FALSE thì ngược lại
        '*** Khởi tạo lại bộ đệm lỗi
        JS_ErrorPro.Clear()
        '*** Đọc dữ liệu và kiểm tra nhập lỗi
        List.ListWrite()
        ' Passes the current mode to the list, 2 for add or 3 for edit.
        List.iSave = iStatus

        ' Or rather than OrElse runs both checks, so both empty fields can be flagged in one pass.
        If JS_ErrorValidate(txtMaritalID, "") Or _
            JS_ErrorValidate(txtMaritalName1, "") Then
            Return False
        End If

        '*** Kiểm tra đã tồn tại chưa 
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtMaritalID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtMaritalID, "Mã tình trạng bị trùng.")
            Return False
        End If
        Return True
    End Function


    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Modal = True Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Tao luoi du lieu 
        GridView()
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()
        ' DataBind reads dgvList.RowCount, so it comes after the find bar has searched.
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Khi form vừa Khởi động --> Khoádữ liệu
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        ' In modal mode Enter, like a double click below, returns the current row's ID and closes
        ' the form.
        If e.KeyCode = Keys.Enter AndAlso Modal = True Then
            MenuAllow.EntryID = txtMaritalID.Text
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 AndAlso Modal = True Then
            MenuAllow.EntryID = txtMaritalID.Text
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtMaritalID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off so the new row is not hidden.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtMaritalID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals is ordinal, so Option Compare Text does not apply and only the exact
        ' uppercase ID is skipped.
        If txtMaritalID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel Then
            ' AcceptChanges after RemoveAt keeps the deleted row from lingering as pending.
            ' Example: deleting index 4 of 5 rows leaves 4 rows, 4 < 4 fails, so MoveLast selects
            ' index 3.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtMaritalName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' In add mode the new row sits at the current position and is removed outright.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                ' RejectChanges reverts every pending edit in the table.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select

        ' Returns to the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then _
        List.ListBind.Position = JS_ActionBar1.PositionOld

    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The filter applies only while browsing or empty, matching the add handler turning it
        ' off.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            ' The ID is the key checked for duplicates, so it is locked while editing.
            txtMaritalID.Enabled = False
        End If
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Tag = Sender.Tag
        ' Under Option Compare Text this comparison ignores case.
        If Tag = "Copy" Then Copy()
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    Private Sub Copy()
        ' Copy is allowed only when adding is, since it also puts the form in add mode.
        If JS_ActionBar1.AddEnable = False Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtMaritalID.Focus()
    End Sub
End Class
