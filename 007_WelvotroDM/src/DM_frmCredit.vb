' Maintains credit records in a grid plus detail editors. On load it lays out the grid, fills the
' lookup controls and runs a first search through the find bar, then binds every editor to
' List.ListBind, so the grid row and the editors always share one current record. Action bar
' events drive iStatus: 0 with no rows, 1 when browsing rows, 2 after add or copy, 3 after edit.
' Save and undo return it to 1 or 0. When the form is shown modally, choosing a row puts
' txtCreditID into MenuAllow.EntryID and closes it with OK.
Option Compare Text

Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class DM_frmCredit

    ''' <summary>
    ''' Holds the loaded rows. Its ListBind is the single binding source shared by the grid, the
    ''' action bar and all editors, so moving in one moves the others.
    ''' </summary>
    Private Property List As New DM_clsCredit

#Region "Private Method"

    Private Sub Grid()
        Dim R As New Libs.JS_GridLayout
        With R
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads List with the find bar's filter, points the grid and action bar at the fresh
    ''' binding, then tucks the search panel away.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Runs only once, from Me_Load, because binding the same control property a second time
    ''' throws.
    ''' </summary>
    Private Sub DataBind()
        txtCreditID.DataBindings.Add(New Binding("Text", List.ListBind, "CreditID", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        cmbAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "AcctID", True))
        slkBankID.DataBindings.Add(New Binding("Text", List.ListBind, "BankID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglAmt.DataBindings.Add(New Binding("Value", List.ListBind, "OrglAmt", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Keeps only accounts whose iAccount is 3 and whose AccountID starts with "341". For example,
    ''' "3411" stays and "3311" is dropped. The object and organisation lookups get copies, so they
    ''' cannot alter the shared tables.
    ''' </summary>
    Private Sub LoadCombo()
        Dim CL1 As New CL.CL_cmbAccountList
        Dim CL2 As CL.CL_slkObjectList
        Dim CL3 As CL.CL_cmbForgList

        Dim rows = From row In JS_dtAcct
        Where row.Field(Of Byte)("iAccount") = 3 AndAlso row.Field(Of String)("AccountID").StartsWith("341")
        Select (row)

        With CL1
            .Combo = cmbAcctID
            .DataSet(Libs.JS_Data.JS_Linq2Table(rows, JS_dtAcct))
        End With

        CL2 = New CL.CL_slkObjectList
        With CL2
            .Search = slkBankID
            .DataSet(JS_dtObject.Copy)
        End With
        CL3 = New CL.CL_cmbForgList
        With CL3
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy)
        End With

    End Sub

    ''' <summary>
    ''' Pushes the editor values into List before checking them, and tells it through iSave whether
    ''' this is an add (2) or an edit (3).
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        List.ListWrite()
        List.iSave = iStatus

        ' Uses Or rather than OrElse so every validator runs and each failing control shows its
        ' own error icon. A True result means that field failed.
        If _
           JS_ErrorValidate(txtCreditID, "") _
           Or JS_ErrorValidate(slkBankID, "") _
           Or JS_ErrorValidate(cmbOrglID, "") _
           Or JS_ErrorValidate(nudOrglAmt, "") _
          Or JS_ErrorValidate(txtMemo1, "") = True Then
            Return False
        End If

        ' Checks for a duplicate contract number only after the required fields pass.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtCreditID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtCreditID, "Số hợp đồng bị trùng.")
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Form"

    ''' <summary>
    ''' Leaves the current credit ID in MenuAllow.EntryID for whoever opened the form.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MenuAllow.EntryID = txtCreditID.Text
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Grid()
        LoadCombo()
        FindBarLoad()
        DataBind()
        'Thiết lập định dạng hiển thị và chỉnh sửa ngày tháng năm      
        cldDate2.Properties.DisplayFormat.FormatString = "d"
        cldDate2.Properties.EditFormat.FormatString = "d"
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

#End Region

#Region "Grid"

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        ' In modal use, Enter picks the current row as the result.
        If e.KeyCode = Keys.Enter AndAlso Modal Then
            MenuAllow.EntryID = txtCreditID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub dgvList_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' In modal use, a double click picks the row as the result.
        If e.Clicks > 1 AndAlso Modal Then
            MenuAllow.EntryID = txtCreditID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub

#End Region

#Region "JS_FindBar1"

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Unlike the grid handlers, this closes with OK whether or not the form is modal.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtCreditID.Text
        DialogResult = DialogResult.OK
    End Sub

#End Region

#Region "JS_ActionBar1"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Turns off the grid filter so the new blank row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtCreditID.Focus()
        List.ListWrite()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The action bar tags the sender "Deny" when deleting is not allowed.
        If sender.Tag.Equals("Deny") Then
            Exit Sub
        End If

        ' After a successful delete, the row is dropped and accepted so it is not left pending.
        ' The cursor then stays at the old index if possible. For example, with 5 rows and index 4
        ' deleted, 4 rows remain, 4 is not below 4, so it moves to the last row (index 3).
        If List.ListDel Then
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

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Editing starts at Date2, skipping the credit ID field.
        iStatus = 3

        cldDate2.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub

        With List
            ' If the save fails, iStatus stays at 2 or 3, so the user remains in add or edit mode.
            If .ListSave() Then
                iStatus = 1
            End If
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the new row at the current position. Undoing an edit rejects
        ' every pending change in ListData. Either way the cursor returns to the row selected
        ' before.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount > 0 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select

        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Searching and grid navigation are locked while CanClose is false. The auto-ID button
        ' works only during an add.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = iStatus = 2
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim sTag = Sender.Tag
        ' Handles the "Copy" menu item added in Me_Load. Option Compare Text makes the tag match
        ' ignore case. Add mode is set before ListCopy runs.
        If sTag = "Copy" Then
            iStatus = 2
            List.ListCopy()
            txtCreditID.Focus()
        End If
    End Sub
#End Region

End Class
