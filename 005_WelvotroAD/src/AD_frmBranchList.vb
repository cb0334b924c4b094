' A Windows Forms screen for maintaining branch records. AD_clsBranchList loads the rows and
' exposes them through one binding source, ListBind, which the grid, the action bar and every
' detail editor share, so moving the grid row also moves the editors. iStatus tracks the mode: 0
' means no rows, 1 means browsing, 2 means adding and 3 means editing, and StatusChanged enables
' or disables controls to match. A save runs BefSave first, then ends the pending edit and
' persists the row. Undo and delete adjust the binding position themselves and then accept or
' reject the data table's changes. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text
Imports Welvotro.Libs, Welvotro.Libs.JS_Funs, Welvotro.Libs.JS_Common
Imports Welvotro.CL
Imports Welvotro.AP

Public Class AD_frmBranchList
    ''' <summary>
    ''' Holds the loaded data table and its binding source, and is the single data owner for every
    ''' bound control on the form.
    ''' </summary>
    Private Property List As New AD_clsBranchList

#Region "Private Sub Method"

    ''' <summary>
    ''' Applies the stored grid layout, keyed by the current menu ID, to dgvList.
    ''' </summary>
    Private Sub GridView() 'as string
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    ''' <summary>
    ''' Reloads rows with the given filter, then points both the grid and the action bar at the same
    ''' ListBind so they share one current position.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Called once from Me_Load, because adding a binding to a control property that is already
    ''' bound throws in Windows Forms.
    ''' </summary>
    Private Sub DataBind()
        ' With no rows the docked search panel stays open; otherwise it auto-hides to give room to
        ' the detail editors.
        If dgvList.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        txtBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtBranchName1.DataBindings.Add(New Binding("Text", List.ListBind, "BranchName1", True))
        txtBranchName2.DataBindings.Add(New Binding("Text", List.ListBind, "BranchName2", True))
        txtBranchAddr1.DataBindings.Add(New Binding("Text", List.ListBind, "BranchAddr1", True))
        txtBranchAddr2.DataBindings.Add(New Binding("Text", List.ListBind, "BranchAddr2", True))
        txtCodeID.DataBindings.Add(New Binding("Text", List.ListBind, "CodeID", True))
        txtEmail.DataBindings.Add(New Binding("Text", List.ListBind, "Email", True))
        txtFax.DataBindings.Add(New Binding("Text", List.ListBind, "Fax", True))
        txtInsurCode.DataBindings.Add(New Binding("Text", List.ListBind, "InsurCode", True))
        txtTaxCode.DataBindings.Add(New Binding("Text", List.ListBind, "TaxCode", True))
        txtTel.DataBindings.Add(New Binding("Text", List.ListBind, "Tel", True))
        txtWebsite.DataBindings.Add(New Binding("Text", List.ListBind, "Web", True))
        txtDirector.DataBindings.Add(New Binding("Text", List.ListBind, "Director", True))
        txtTitle.DataBindings.Add(New Binding("Text", List.ListBind, "Title", True))
        txtChief.DataBindings.Add(New Binding("Text", List.ListBind, "Chief", True))
        txtCashier.DataBindings.Add(New Binding("Text", List.ListBind, "Cashier", True))
        imgLogo.DataBindings.Add(New Binding("Image", List.ListBind, "Logo", True))
        chkIsERP.DataBindings.Add(New Binding("Checked", List.ListBind, "IsERP", True))
        chkIsHRM.DataBindings.Add(New Binding("Checked", List.ListBind, "IsHRM", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
        txtPrintLine1.DataBindings.Add(New Binding("Text", List.ListBind, "PrintLine1", True))
        txtPrintLine2.DataBindings.Add(New Binding("Text", List.ListBind, "PrintLine2", True))
        txtPrintLine3.DataBindings.Add(New Binding("Text", List.ListBind, "PrintLine3", True))

    End Sub

    ''' <summary>
    ''' Returns False to cancel the save, leaving error icons on the offending controls.
    ''' </summary>
    Private Function BefSave() As Boolean
        ' Kiem tra du lieu truoc khi Save
        JS_ErrorPro.Clear()
        'Chuyen tu con tro sang bien cuc bo
        List.iSave = iStatus
        ' Ghi du lieu ra bien 
        List.ListWrite()
        ' Du lieu can kiem tra
        If JS_ErrorValidate(txtBranchID, "") Or JS_ErrorValidate(txtBranchName1, "") Or JS_ErrorValidate(txtBranchAddr1, "") Or JS_ErrorValidate(txtPrintLine1, "") Or JS_ErrorValidate(txtPrintLine2, "") Or JS_ErrorValidate(txtPrintLine3, "") Then Return False

        ' Du lieu trung logic
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtBranchID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtBranchID, "Mã Nhà máy/Đơn vị bị trùng.")
            Return False
        End If
        ' All Pass
        Return True

    End Function

#End Region

#Region "Control Event"

    ''' <summary>
    ''' MenuID is given to the list before the search runs, and DataBind comes after the find bar is
    ''' loaded.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridView()
        With JS_FindBar1
            ' The Select button is shown only when the form is opened modally as a picker.
            .SelectedVisible = Modal
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DataBind()
        txtEmail.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        txtEmail.Properties.Mask.EditMask = "\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*" 'Email
    End Sub
    ''' <summary>
    ''' Whenever the grid gets new data, the mode resets to 1 if rows exist, or to 0 if the result
    ''' is empty.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

#End Region

#Region "Find Event"

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' Picker mode returns the current branch ID through MenuAllow.EntryID and closes the dialog
    ''' with OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtBranchID.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#End Region

#Region "Toolbar Event"
    Private Sub btnUpImage_Click(sender As Object, e As EventArgs) Handles btnUpImage.Click

        Using OFD As New OpenFileDialog
        With OFD
            .Title = "Chọn logo"
            .Filter = "Image Files(*.JPG;*.PNG)|*.JPG;*.PNG"
            .Multiselect = False
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If .FileName <> "" Then
                    Dim Pic As Image
                    ' The image is copied into a new Bitmap because Image.FromFile keeps the file
                    ' locked until it is disposed. The copy goes on the form only if ListPic
                    ' accepts it; otherwise it is disposed.
                    Using FilePic As Image = Image.FromFile(.FileName)
                        Pic = New Bitmap(FilePic)
                    End Using
                    If List.ListPic(Pic, False) Then imgLogo.Image = Pic Else Pic.Dispose()
                End If
            End If
        End With
        End Using
    End Sub
    Private Sub btnDelImage_Click(sender As Object, e As EventArgs) Handles btnDelImage.Click
        If imgLogo.Image Is Nothing Then Exit Sub
        Dim Msg As String = "Anh/Chị có chắc là xóa Logo này không ?"
        Dim Result As Integer = MessageBox.Show(Msg, "Thông Báo", MessageBoxButtons.YesNo)
        Select Case Result
            Case DialogResult.Yes
                With List
                    ' ListPic with Nothing and True clears the stored logo, and the picture box is
                    ' emptied only if that call succeeds.
                    If .ListPic(Nothing, True) Then imgLogo.Image = Nothing
                End With
            Case DialogResult.No
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Opens the rename dialog with the current ID and its maximum length. On OK the new ID goes
    ''' into the bound ID editor.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim reid As New CL_frmReID
        With reid
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtBranchID.Text
            .MaxLen = txtBranchID.Properties.MaxLength
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then txtBranchID.Text = .ID2
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtBranchID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' After the row is removed at PositionOld, the cursor is repositioned. For example, with 3
        ' rows and index 2 deleted, the count drops to 2, which equals PositionOld, so the
        ' position becomes 1. AcceptChanges then keeps the removed row from staying pending in the
        ' table.
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld = List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld - 1
            ElseIf JS_ActionBar1.PositionOld > 0 Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            List.ListData.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Mode 3 disables the ID editor through StatusChanged, so focus goes to the name instead.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtBranchName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        ' EndEdit runs only after validation passes. The mode returns to 1 only if ListSave
        ' succeeds; otherwise the form stays in add or edit mode.
        List.ListBind.EndEdit()
        With List
            If .ListSave() Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the new row at the current position. Undoing an edit rejects
            ' every pending change in the table.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        ' Returns the cursor to the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit
        dgcList.Enabled = CanClose
        btnUpImage.Enabled = iStatus = 1
        btnDelImage.Enabled = iStatus = 1
        JS_FindBar1.Enabled = CanClose
        txtBranchID.Enabled = iStatus <> 3
        ' Adding is allowed only when JS_IsWelvotro is true and the form is not already adding or
        ' editing.
        JS_ActionBar1.AddEnable = JS_IsWelvotro And iStatus <= 1
    End Sub

    ''' <summary>
    ''' Shows the current logo maximized in a modal zoom window.
    ''' </summary>
    Private Sub imgLogo_DoubleClick(sender As Object, e As EventArgs) Handles imgLogo.DoubleClick
        If imgLogo.Image Is Nothing Then Exit Sub
        Dim AP_frmZoomPic As New AP_frmZoomPic
        With AP_frmZoomPic
            .ZoomPic = imgLogo.Image
            .WindowState = FormWindowState.Maximized
            .ShowDialog()
        End With
    End Sub

#End Region

End Class
