' Maintains the hospital list. JS_FindBar1 supplies a filter, DataFind loads matching rows through
' CL_clsHospitalList, and the grid and edit boxes share the list's binding source. The action bar
' moves iStatus between browsing (1), adding (2) and editing (3), and BefSave checks required
' fields and duplicate IDs before ListSave. Opened modally, the form doubles as a picker that
' returns the chosen HospitalID in MenuAllow.EntryID.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Public Class CL_frmHospitalList
    '---------------- DEFINE ---------------------------------
    Private Property List As New CL_clsHospitalList

    '---------------- PROCEDURE ------------------------------

    Private Sub GridView()
        ' Applies this menu's saved grid layout to dgvList.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' Reloads the list with the find bar's condition, rebinds the grid and action bar to the
    ''' list's binding source, and widens the columns to fit the new rows.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        ' DataBind runs after the first search in Me_Load, so the filter panel auto-hides when
        ' that search found rows and stays open when it found none.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        txtHospitalID.DataBindings.Add(New Binding("Text", List.ListBind, "HospitalID", True))
        txtHospitalName.DataBindings.Add(New Binding("Text", List.ListBind, "HospitalName", True))
        ' The province is bound by its text, and cmbProvinceID_TextChanged then shows the matching
        ' name beside it.
        cmbProvinceID.DataBindings.Add(New Binding("Text", List.ListBind, "ProvinceID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Sub LoadCombo()
        ' Runs in Me_Load before the first search and DataBind, so the combo already has its rows
        ' when the bound ProvinceID arrives.
        With New CL_cmbProvinceList
            .Combo = cmbProvinceID
            .Where = ""
            .DataLoad()
        End With
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or rather than OrElse, so all three are evaluated and every empty required box gets its
        ' error mark; the duplicate check runs only when all three are filled.
        If (JS_Funs.JS_ErrorValidate(Me.txtHospitalID, "") _
            Or JS_Funs.JS_ErrorValidate(Me.txtHospitalName, "") _
            Or JS_Funs.JS_ErrorValidate(Me.cmbProvinceID, "")) Then
            Return False
        End If
        ' ListExists runs after ListWrite and iSave are set, so it checks the ID being saved; a
        ' duplicate is flagged on the ID box.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtHospitalID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtHospitalID, "Mã bệnh viện bị trùng.")
            Return False
        End If
        Return True
    End Function
    '---------------- EVEN_HANDLE ---------------------------------

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Call GridView()
        Call LoadCombo()
        With JS_FindBar1
            .DockPanel = DockPanel1
            ' The find bar's Excel file is named after the menu, as <MenuID>.xlsx.
            .Excel = "" & MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub cmbProvinceID_TextChanged(sender As Object, e As System.EventArgs) Handles cmbProvinceID.TextChanged
        ' Shows the name of the province whose ID is in the combo; this follows both typing and
        ' row moves, since the binding changes the text.
        txtProvinceName.Text = cmbProvinceID.GetColumnValue("ProvinceName")
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Status follows the row count after every rebind: 1 with rows, 0 when empty.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A double-click returns a hospital only when the form was opened as a picker.
        If Modal AndAlso (e.Clicks > 1) Then
            MenuAllow.EntryID = txtHospitalID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' Excel import replaces the list, then rebinds the grid and action bar the same
                ' way DataFind does.
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtHospitalID.Text
        DialogResult = DialogResult.OK
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is turned off before adding so it cannot hide the new blank row;
        ' StatusChanged turns it back on when the status returns to 0 or 1.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtHospitalID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If Not List.ListDel Then Exit Sub

        ' After ListDel succeeds, the row is removed from the binding source and accepted so the
        ' next save does not send it again. The position stays on the same index, or moves to the
        ' new last row when the last row was deleted (row 4 of 5 leads to row 3).
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtHospitalName.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Status is set from the count after the unsaved new row is dropped.
                ' AcceptChanges keeps the drop out of the next save.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                ' Undoing an edit rejects all pending changes in the table, after which the
                ' earlier position is restored below.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The filter applies only while the status is 0 or 1, and the ID box is locked in edit
        ' mode so an existing hospital keeps its key.
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtHospitalID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Call Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N shortcut copies the row, as the Copy menu item does.
        If e.KeyCode = Keys.N Then
            Call Copy()
        End If
    End Sub
    Private Sub Copy()
        ' Copy is refused when adding is not allowed; otherwise ListCopy makes the new row and the
        ' form enters add mode on it.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtHospitalID.Focus()
    End Sub

End Class
