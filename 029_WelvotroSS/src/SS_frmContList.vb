' Maintains a list of container numbers, each with a type, customer, port, export date and closed
' flag, shown in a grid with bound edit fields. On load the form builds the grid layout, the find
' bar and the lookups, then binds every field to List.ListBind. ListBind is the same binding
' source that feeds the grid and the action bar, so moving to another grid row also moves the edit
' fields. Add, copy, edit, save, undo and delete come from the action bar and are tracked in
' iStatus (0 empty, 1 browsing, 2 adding, 3 editing), which also decides which controls are
' enabled. When the form is opened modally, double-clicking a row or choosing Selected returns the
' current container number through MenuAllow.EntryID.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class SS_frmContList : Inherits Libs.JS_Form
    Private Property List As New SS_clsContList
#Region "Tạo danh sách dữ liệu"
    ''' <summary>
    ''' Applies the saved layout for this menu's grid, then turns on custom selection and lets row
    ''' height grow to fit its content.
    ''' </summary>
    Private Sub GridList()
        Dim objGrid As New Libs.JS_GridLayout
        With objGrid
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .IsCustomSelection = True
            .OptionsView.RowAutoHeight = True
        End With
    End Sub
#End Region
#Region "Tìm kiếm dữ liệu nhập"
    ''' <summary>
    ''' Reloads the list with the find bar's filter and points both the grid and the action bar at
    ''' the rebound source, so both show the same current row.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        'Tìm kiếm theo điều kiện Seek trên Command JS_FindBar, Panel JS_FindPanel1
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
#End Region
#Region "Hiển thị dữ liệu nhập"
    Private Sub DataBind()
        ' Sets up the find bar for Excel update from its template, restores this menu's search
        ' fields and runs the first search, which fills the list.
        With JS_FindBar1
            .IsExcelUpdate = True
            .Excel = "SS_ContNo.xlsx"
            .DockPanel = DockPanel1
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
        Dim slkObjectList As New CL_slkObjectList
        With slkObjectList
            .Search = slkObjectID
            ' Limits the customer lookup to object rows flagged IsCustomer, turning the query back
            ' into a table shaped like JS_dtObject.
            .DataSet(JS_Data.JS_Linq2Table((From row As DataRow In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsCustomer") Select row), JS_Common.JS_dtObject))
        End With
        Dim cmbPortList As New CL_cmbPortList
        With cmbPortList
            .Combo = cmbPortID
            ' Only ports that are not locked are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Each binding has formatting turned on and follows ListBind's current row, so these
        ' fields always show the row selected in the grid.
        txtContNo.DataBindings.Add(New Binding("Text", List.ListBind, "ContNo", True))
        txtContType.DataBindings.Add(New Binding("Text", List.ListBind, "ContType", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbPortID.DataBindings.Add(New Binding("Text", List.ListBind, "PortID", True))
        cldExportDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "ExportDate", True))
        chkIsClosed.DataBindings.Add(New Binding("Checked", List.ListBind, "IsClosed", True))

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
#End Region
#Region "Kiểm tra dữ liệu trước khi lưu"
    ''' <summary>
    ''' Returns False and sets error icons when the entry can't be saved. The form's values are
    ''' written to the list and the current status is passed in before the checks run.
    ''' </summary>
    Private Function BefSave() As Boolean
        Dim bInput As Boolean = True
        JS_Common.JS_ErrorPro.Clear()

        List.ListWrite()
        List.iSave = iStatus
        ' An empty or failing container number stops the save at once, before the duplicate check.
        bInput = Not JS_Funs.JS_ErrorValidate(txtContNo, "") : If bInput = False Then Return False

        ' A container number that already exists gets the duplicate error next to the field.
        If List.ListExists() Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtContNo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtContNo, "Mã số cont bị trùng.")
            bInput = False
        End If
        Return bInput
    End Function
#End Region
#Region "Sự kiện xử lý trên Form"
    'Sự kiện Active Form
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub

    'Sự kiện Load Form
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Tạo danh sách dữ liệu
        GridList()
        'Hiển thị dữ liệu
        DataBind()
    End Sub

    'Sự kiện thay đổi dữ liệu tìm kiếm của control Search
    Private Sub slkObjectID_TextChanged(sender As Object, e As EventArgs) Handles slkObjectID.TextChanged
        ' Shows the name of the selected customer, or an empty string when nothing matches.
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub

    Private Sub cmbPortID_TextChanged(sender As Object, e As EventArgs) Handles cmbPortID.TextChanged
        txtPortName.Text = cmbPortID.GetColumnValue("PortName1")
    End Sub


    'Sự kiện DataSourceChanged trên Grid
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets the state to browsing when rows exist and to empty when none do, for
        ' example 5 rows give 1 and 0 rows give 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    'Sự kiện chọn trên dòng dữ liệu
    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        'Nếu Form được gọi bằng phương thức Modal thì Double-click vào dòng dữ liệu cũng trở về
        If Modal AndAlso e.Clicks > 1 Then
            ' The edit field is bound to the clicked row, so its text is that row's container
            ' number.
            MenuAllow.EntryID = txtContNo.Text
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    'Sự kiện click chuột trên Menu JS_FindBar
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    'Sự kiện chọn Seleced trên Menu JS_FindBar
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtContNo.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    'Sự kiện chọn Menu khác trên Menu JS_FindBar
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' With Option Compare Text, these tag matches ignore case.
        Select Case sender.Tag
            Case "Excel"
                List.ListExcel()
            Case "Update"
                Dim frm As New AP_frmExcelUpdate
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "ContNo"
                    .TblUpdate = "SS_tblContList"
                    ' The temporary table name is built from the output name with a "z" prefix.
                    ' Once the update succeeds, the search is run again so the grid shows the
                    ' imported rows.
                    .TblTempl = "z" & JS_Common.JS_OutputName & "_SS_tmpContList"
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    'Sự kiện click chuột tạo Mã số tự động
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim reID As New CL_frmReID
        With reID
            .CLID = Me.MenuAllow.MenuID : .CLName = Me.Text : .ID1 = txtContNo.Text : .MaxLen = txtContNo.Properties.MaxLength
            ' The new number is only taken over when the dialog returns OK, after which the row is
            ' put into edit.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then txtContNo.Text = .ID2 : List.ListEdit()
        End With
    End Sub

#End Region
#Region "Sự kiện trên Menu JS_ActionBar"
    '1. Sự kiện thêm dữ liệu
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is turned off before adding, so a new row that doesn't match the filter
        ' stays visible while it is typed.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtContNo.Focus()
    End Sub
    '2. Sự kiện xóa dữ liệu
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' After the delete succeeds, the row is removed locally and the change is accepted so it
        ' isn't counted as pending. If the removed row was the last one, for example index 4 of 5,
        ' the count drops to 4 and the cursor moves to the new last row. Otherwise the same index
        ' now holds the next row.
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If

        End If
    End Sub
    '3. Sự kiện sửa dữ liệu
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtContType.Focus()
    End Sub
    '4. Sự kiện lưu dữ liệu
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The list is only saved when the checks pass, and the form goes back to browsing only if
        ' the save succeeds.
        If Not BefSave() Then Return
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub
    '5. Sự kiện hủy bỏ dữ liệu
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' The current row is the one being added, so it is removed. The state falls back to
            ' browsing, or to empty if nothing is left.
            Case 2 'Hủy lệnh thêm dữ liệu
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then iStatus = 1 Else iStatus = 0
            Case 3 'Hủy lệnh sửa dữ liệu
                List.ListEdit()
                iStatus = 1
        End Select
        ' Moves back to the row that was current before the action began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    '6. Sự kiện thay đổi trạng thái
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID rename button works only while browsing with edit rights. The grid filter applies
        ' only in the empty or browsing states.
        btnID.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            ' The container number is the key, so it is locked while editing. Changing it goes
            ' through the rename button.
            txtContNo.Enabled = False
        End If
    End Sub
    '7. Sự kiện click trên các nút Menu khác
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            ' The N shortcut copies the current row, the same as the Copy menu item.
            Case System.Windows.Forms.Keys.N : Copy()
        End Select
    End Sub
#End Region
#Region "Chức năng thêm mới dữ liệu"
    ''' <summary>
    ''' Does nothing when adding is not allowed. Otherwise it enters the adding state with a copy of
    ''' the current row and puts the cursor on the container number.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtContNo.Focus()
    End Sub
#End Region
End Class
