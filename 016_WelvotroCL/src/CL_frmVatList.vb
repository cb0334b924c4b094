' Maintains a table of tax-rate records in a list form: a CL_clsVatList object loads rows into a
' shared binding source, and the grid, the action bar and the editor controls all bind to it. The
' inherited iStatus value drives the editing mode. It is 0 with no rows and 1 with rows, and the
' add/copy, edit, save, delete and undo handlers switch between those and 2 (add or copy) or 3
' (edit). BefSave checks required fields and duplicate IDs before ListSave runs. With Option
' Compare Text, string comparisons such as the menu tag checks ignore case.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP
Imports Welvotro.AD
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms

Public Class CL_frmVatList
    Inherits Libs.JS_Form

    ''' <summary>
    ''' ListBind is the single binding source shared by the grid, the action bar and the editors, so
    ''' moving its position changes the record the editors show.
    ''' </summary>
    Private Property List As New CL_clsVatList

#Region "Private Sub"
    ' Load GridView Option
    Private Sub GridView()
        Dim gv As New JS_GridLayout
        With gv
            ' The saved grid layout is keyed by the menu ID, so each menu entry keeps its own
            ' column layout.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ' Load ComboBox
    Private Sub LoadCombo()
        Dim cmbForm As New AP_cmbSystemList
        With cmbForm
            .Combo = cmbFormID
            ' The form and group combos load from the same system list, differing only in
            ' FilterID.
            .FilterID = "VatFormID"
            .DataLoad()
        End With

        Dim cmbGroup As New AP_cmbSystemList
        With cmbGroup
            .Combo = cmbGroupID
            .FilterID = "VatGroupID"
            .DataLoad()
        End With

        Dim cmbAcct As New CL_cmbAccountList
        With cmbAcct
            .Combo = cmbVatAcctID
            ' Limits the VAT account combo to unlocked, non-parent accounts with iAccount=4.
            .Where = "WHERE (iAccount=4) " &
                     "AND (IsLocked=0) " &
                     "AND (IsParent=0)"
            .DataLoad()
        End With
    End Sub
    ' Load Data
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        ' The grid and the action bar are both pointed at the same ListBind after each reload, so
        ' they stay on the same row.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    ' Load GridControl
    Private Sub DataBind()
        ' The dock panel auto-hides when the grid has rows and stays visible when it is empty.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else : DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If

        ' The bindings are added once, from Me_Load, because Windows Forms throws if a second
        ' binding targets the same control property.
        txtVatID.DataBindings.Add(New Binding("Text", List.ListBind, "VatID", True))
        txtVatName1.DataBindings.Add(New Binding("Text", List.ListBind, "VatName1", True))
        txtVatName2.DataBindings.Add(New Binding("Text", List.ListBind, "VatName2", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        nudVatPer.DataBindings.Add(New Binding("Value", List.ListBind, "VatPer", True))
        txtPrintText.DataBindings.Add(New Binding("Text", List.ListBind, "PrintText", True))
        cmbFormID.DataBindings.Add(New Binding("Text", List.ListBind, "FormID", True))
        cmbGroupID.DataBindings.Add(New Binding("Text", List.ListBind, "GroupID", True))
        chkIsAftVat.DataBindings.Add(New Binding("Checked", List.ListBind, "IsAftVat", True))
        chkIsOutput.DataBindings.Add(New Binding("Checked", List.ListBind, "IsOutput", True))
        chkIsPrint.DataBindings.Add(New Binding("Checked", List.ListBind, "IsPrint", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    ' Load BefSave
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' Control values are written into the list, and the current mode is handed over, before
        ' any checks read them.
        List.ListWrite()
        List.iSave = iStatus

        ' Or, not OrElse, runs every JS_ErrorValidate call, so every failing field gets marked,
        ' not only the first.
        If JS_ErrorValidate(txtVatID) Or
           JS_ErrorValidate(txtVatName1) Or
           JS_ErrorValidate(cmbVatAcctID) Or
           JS_ErrorValidate(cmbGroupID) Or
           JS_ErrorValidate(cmbFormID) _
           Then Return False

        ' The duplicate-ID check runs only after all required fields pass, and it flags txtVatID.
        If List.ListExists() Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtVatID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtVatID, "Mã thuế suất bị trùng.")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Form Main"
    Private Sub nudVatPer_TextChanged(sender As Object, e As EventArgs) Handles nudVatPer.TextChanged
        ' Only in add or edit mode (2 or 3) does the percentage overwrite the print text, so a
        ' value of 10 makes it "10". While browsing, values arriving from the binding leave
        ' PrintText alone.
        If iStatus <= 1 Then Exit Sub
        txtPrintText.Text = nudVatPer.Value
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        LoadCombo()

        JS_FindBar1.FindLoad(MenuAllow.MenuID)
        JS_FindBar1.Find()

        ' DataBind runs after the find bar's Find call, so its row-count test sees the grid as it
        ' stands after that call.
        DataBind()

        ' Thêm MenuItem Copy vào JS_ActionBar1
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "ComboBox"
    Private Sub cmbFormID_TextChanged(sender As Object, e As EventArgs) Handles cmbFormID.TextChanged
        ' The name boxes read a column from the combo's current row, so they also follow record
        ' changes pushed in by the bindings.
        txtFormName.Text = cmbFormID.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbGroupID_TextChanged(sender As Object, e As EventArgs) Handles cmbGroupID.TextChanged
        txtGroupName.Text = cmbGroupID.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbVatAcctID_TextChanged(sender As Object, e As EventArgs) Handles cmbVatAcctID.TextChanged
        txtVatAcctName.Text = cmbVatAcctID.GetColumnValue("AccountName1")
    End Sub
#End Region

#Region "Grid"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any new grid source resets the mode to browse (1) or empty (0).
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
#End Region

#Region "JS_FindBar"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Dim tag As Object
        tag = sender.Tag
        Select Case True
            Case tag = "Excel"
                ' An import replaces the list contents, so both consumers are rebound to the new
                ' ListBind.
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' The current ID is returned to the caller through MenuAllow.EntryID, and the dialog
        ' closes with OK.
        MenuAllow.EntryID = txtVatID.Text
        DialogResult = DialogResult.OK
    End Sub
#End Region

#Region "JS_ActionBar"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off so the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtVatID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Not List.ListDel() Then Exit Sub

        ' The row is removed only after ListDel succeeds, and AcceptChanges keeps the removal from
        ' staying pending. With 5 rows, deleting index 4 leaves Count 4, so MoveLast goes to index
        ' 3. Deleting index 1 leaves the position at 1, the next row.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()

        iStatus = IIf(List.ListCount > 0, 1, 0)

        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else : List.ListBind.MoveLast()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' The edit mode makes StatusChanged disable txtVatID, so the key cannot change during an
        ' edit.
        iStatus = 3
        txtVatName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row at the current position. Undoing an edit
                ' rejects every pending change in ListData.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then iStatus = 1 Else iStatus = 0
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select

        ' Both undo paths return to the row that was current before the action.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and the find bar follow CanClose, and the filter works only in modes 0 and 1.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        If iStatus = 3 Then txtVatID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim tag As Object
        tag = Sender.Tag
        Select Case True
            Case tag = "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N key in ControlShortcut runs Copy, matching the "Ctrl+N" label on the copy menu
        ' item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy follows the same permission as Add, and it enters add mode before ListCopy creates
        ' the row.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtVatID.Focus()
    End Sub
#End Region

End Class
