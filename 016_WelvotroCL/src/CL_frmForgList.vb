' Shows a searchable grid of records (ForgID, ForgName, FixedRate, IsMultiply, IsLocked) with a
' detail panel, and handles add, copy, edit, delete, undo, save, print and Excel import. The grid,
' the action bar and the detail controls all bind to the same List.ListBind, so they share one
' current row. The inherited iStatus holds the mode: 0 with no rows, 1 when viewing, 2 while
' adding and 3 while editing. Option Compare Text makes string matches such as the Tag cases
' ignore case.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmForgList
    Inherits Libs.JS_Form

#Region "Variable"
    ''' <summary>
    ''' Shared by every handler, and created on declaration so List is never Nothing.
    ''' </summary>
    Private _List As New CL_clsForgList
#End Region
#Region "Property"
    Private Property List() As CL_clsForgList
        Get
            Return _List
        End Get
        Set(ByVal value As CL_clsForgList)
            _List = value
        End Set
    End Property

#End Region
#Region "Function"

    ''' <summary>
    ''' Applies the grid layout stored under this menu's MenuID.
    ''' </summary>
    Private Sub GridView()

        With New JS_GridLayout

            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()

        End With

    End Sub


    ''' <summary>
    ''' Reloads with the find bar's filter, then gives the same ListBind to the grid and the action
    ''' bar so both follow one position; columns are best-fitted after the data arrives.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        'Load dữ liệu
        List.ListLoad(_Where)
        'Đồ dữ liệu vào Grid
        dgcList.DataSource = List.ListBind
        'Them  data source vao acb
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Runs once from Me_Load: Windows Forms raises an error when a second binding is added for the
    ''' same control property. The dock panel auto-hides when the grid has rows and stays visible
    ''' when it is empty.
    ''' </summary>
    Private Sub DataBind()
        'Kiểm tra tình trạng
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        'Xät nguồn dữ liệu
        txtForgID.DataBindings.Add(New Binding("Text", List.ListBind, "ForgID", True))
        txtForgName.DataBindings.Add(New Binding("Text", List.ListBind, "ForgName", True))
        nudFixedRate.DataBindings.Add(New Binding("Value", List.ListBind, "FixedRate", True))
        chkIsMultiply.DataBindings.Add(New Binding("Checked", List.ListBind, "IsMultiply", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ''' <summary>
    ''' Returns False through Exit Function's default value. iStatus is copied to List before its
    ''' checks, so List can tell a new record (2) from an edit (3).
    ''' </summary>
    Private Function BefSave() As Boolean

        JS_Common.JS_ErrorPro.Clear()

        'Dua du lieu tu giao dien vao Class (danh cho truong hop khong BindingSource)
        List.ListWrite()
        List.iSave = iStatus
        'Kiểm tra dữ liệu nhập
        If JS_Funs.JS_ErrorValidate(txtForgID, "") Or JS_Funs.JS_ErrorValidate(txtForgName, "") Or JS_Funs.JS_ErrorValidate(nudFixedRate, "") Then
            Exit Function
        End If
        ' A duplicate ID is shown as an error icon next to the ID box.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtForgID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtForgID, "Mã nguyên tệ bị trùng.")
            Exit Function
        End If
        Return True
    End Function


#End Region

#Region "Event"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Luoi
        GridView()
        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()

        'Du lieu
        DataBind()

        'Them menu (itemName,menuName, Caption, Tag)
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)


    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when rows are loaded and 0 when there are none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' After an Excel import, the grid and the action bar are pointed at ListBind again.
        Select Case sender.Tag
            Case "Excel"
                'Import từ Excel
                List.ListImp()
                dgcList.DataSource = List.ListBind
                'Them  data source vao acb
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    ''' <summary>
    ''' Returns the current ID through MenuAllow.EntryID and closes with OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtForgID.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtForgID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            'Xóa trên Grid
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges discards the removed row from the table's pending changes.
            List.ListData.AcceptChanges()
            'Trạng thái xem
            iStatus = IIf(List.ListCount > 0, 1, 0)
            'Nếu còn dữ liệu thì đẩy lên 1 cái
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtForgName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the unsaved new row, so a count of 1 means the table
                ' becomes empty (status 0).
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                ' Reverts every uncommitted edit in the table.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        ' Both cases return to the row that was current before the action.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and the find bar are usable only while CanClose is true. In edit mode, the ID
        ' box is disabled.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            txtForgID.Enabled = False
        End If
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    ''' <summary>
    ''' Ctrl+N runs Copy, as the menu caption says.
    ''' </summary>
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub
    Private Sub Copy()
        ' Does nothing unless adding is allowed. Otherwise it enters add mode and makes a copy of
        ' the record through ListCopy.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = 2
        List.ListCopy()
        txtForgID.Focus()
    End Sub

#End Region

End Class
