Option Compare Text
Public Class CL_frmLocalList
    ''' <summary>
    ''' When the form is shown modally as a picker, focus moves to the grid view so the user can
    ''' navigate rows with the keyboard right away.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Modal Then
            dgcList.Focus()
            dgcList.MainView.Focus()
        End If
    End Sub
    ''' <summary>
    ''' ListBind is the one binding source shared by the grid, the action bar and the edit controls,
    ''' so changing its Position changes the row every bound control shows.
    ''' </summary>
    Private Property List As New CL_clsLocalList
    ''' <summary>
    ''' The grid layout is applied before data is bound. The extra menu item carries the tag "Copy",
    ''' which JS_ActionBar1_MenuClick picks up.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridList()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Resources.Notes2)
    End Sub

    ''' <summary>
    ''' Loads the saved layout keyed by the menu ID, the same key the find bar and the Excel file
    ''' name use.
    ''' </summary>
    Private Sub GridList()
        Dim Grv As New Libs.JS_GridLayout
        With Grv
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    ''' <summary>
    ''' Reloads the list with the WHERE clause built by the find bar, then points the grid and the
    ''' action bar at ListBind and resizes the columns to fit.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Sets up the find bar with the Excel file "&lt;MenuID&gt;.xlsx", fills the object combo with
    ''' unlocked rows only, and binds each edit control to a column of ListBind with formatting
    ''' enabled.
    ''' </summary>
    Private Sub DataBind()
        'Thiet lap Tinh nang Tim kiem
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID + ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        'Lay du lieu Vao Control
        Dim oObjectID = New CL_cmbObjectList
        With oObjectID
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Each control reads and writes the current row of ListBind. The combo's Text is bound to
        ' ObjectID, so its TextChanged handler also runs when the row changes.
        txtLocalID.DataBindings.Add(New Binding("Text", List.ListBind, "LocalID", True))
        txtLocalName1.DataBindings.Add(New Binding("Text", List.ListBind, "LocalName1", True))
        txtLocalName2.DataBindings.Add(New Binding("Text", List.ListBind, "LocalName2", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
#Region "Kiem tra du lieu truoc khi Ghi vao CSDL"
    ''' <summary>
    ''' Clears old error icons and pushes the control values into List before checking. It returns
    ''' False when LocalID or LocalName1 fails validation, or when ListExists reports that the code
    ''' is already taken; in that case the message on txtLocalID says the location code is
    ''' duplicated.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, is used so both validators always run and both controls can show their
        ' error icons together.
        If Libs.JS_Funs.JS_ErrorValidate(txtLocalID, "") Or Libs.JS_Funs.JS_ErrorValidate(txtLocalName1, "") Then Return False
        If List.ListExists Then
            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(txtLocalID, ErrorIconAlignment.MiddleLeft)
            Libs.JS_Common.JS_ErrorPro.SetError(txtLocalID, "Mã Vị trí bị trùng.")
            Return False
        End If
        Return True
    End Function
#End Region


#Region "Xu ly ID Master voi cmbObjectID"
    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        ' Runs only in add (2) or edit (3) mode. Picking an object copies its code into LocalID
        ' and its ObjectName1 into LocalName1. In states 0 and 1 the changes come from row
        ' navigation and are ignored.
        If iStatus <= 1 Then Exit Sub
        txtLocalID.Text = cmbObjectID.Text
        txtLocalName1.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub
#End Region


#Region "Xu ly tu dong Tinh trang cua Chung tu"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' New grid data sets the status to 1 when rows exist and to 0 when the list is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
#End Region

#Region "dgvList -- Double Click de chon du lieu"
    Private Sub dgvList_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If Modal Then
            ' A double click in modal mode returns the current LocalID through MenuAllow.EntryID
            ' and closes the form with OK. A single click only moves to the row.
            If e.Clicks > 1 Then
                MenuAllow.EntryID = txtLocalID.Text
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
#End Region


#Region "JS_FindBar1 -- Cac function Tim kiem Du lieu, Loc Du lieu"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' The clicked item's Tag picks the action. "Excel" imports through List.ListImp. "Update"
        ' opens the Excel update dialog keyed on LocalID against CL_tblLocalList, using a work
        ' table named "z" + JS_OutputName + "_CL_tmpLocalList", and searches again on OK.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                Dim f As New AP.AP_frmExcelUpdate
                With f
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "LocalID"
                    .TblUpdate = "CL_tblLocalList"
                    .TblTempl = "z" + Libs.JS_Common.JS_OutputName + "_CL_tmpLocalList"
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Gives the same result as a double click on a row.
        MenuAllow.EntryID = txtLocalID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Xu ly cac su kien khi Click vao Nut"

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is switched off so an active grid filter cannot hide the new row. Status 2 is
        ' the add mode that Undo and the combo handler check.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtLocalID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row whose ID is "ZZZ" is never deleted from here.
        If txtLocalID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            ' After ListDel succeeds, the row is removed locally and AcceptChanges keeps it from
            ' staying as a pending deletion. For example, with 5 rows, deleting index 4 leaves 4
            ' rows; 4 is not less than 4, so MoveLast goes to index 3. Deleting index 2 stays at
            ' 2, which now shows the next row.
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
        ' The status is set before ListEdit runs.
        iStatus = 3
        List.ListEdit()
        txtLocalName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The form returns to browse state 1 only when both BefSave and ListSave succeed.
        ' Otherwise it stays in 2 or 3 so the user can correct the entry.
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the row at the current Position and sets the status to 1 or 0 by
        ' the remaining count. Undoing an edit calls ListEdit again and returns to 1.
        Select Case iStatus
            Case 2 ' Lenh Them
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

            Case 3 ' Lenh Sua
                List.ListEdit()
                iStatus = 1
        End Select
        ' Goes back to the row that was current before the action began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
#End Region


#Region "Xu ly cac su kien Thay doi Trang thai"
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The rename button needs browse state and edit rights. The grid and find bar follow
        ' CanClose, filtering works only in states 0 and 1, and the key field is locked during an
        ' edit.
        btnID.Enabled = (iStatus = 1 AndAlso MenuAllow.IsEdit)
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = (iStatus <= 1)
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtLocalID.Enabled = False
    End Sub

#End Region

#Region "Xu ly cac su kien click vao MenuItem trong ActionBar"
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" '$Sao chép chứng từ
                Copy()
        End Select
    End Sub
#End Region

#Region "Xu ly cac su kien bam phim tat"
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N and the Copy menu item both lead to Copy.
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
#End Region

#Region "Sao chep Phieu"
    Private Sub Copy()
        ' Copy follows the same AddEnable permission as Add, and puts the form in add mode before
        ' ListCopy runs.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtLocalID.Focus()
    End Sub
#End Region

#Region "Thay đổi Mã vị trí"
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' The rename dialog gets the current ID and the text box's maximum length. On OK, the new
        ' ID2 is written into the bound txtLocalID. The form is disposed afterwards because
        ' ShowDialog does not dispose it.
        Dim f = New AP.CL_frmReID
        With f
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtLocalID.Text
            .MaxLen = txtLocalID.Properties.MaxLength
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtLocalID.Text = .ID2
            End If
        End With
        f.Dispose()
    End Sub
#End Region


End Class
