' Maintains a table of records keyed by ScrapID, each with two names, a stage and a lock flag, in
' a grid with bound edit controls. On load the form lays out the grid, fills the stage combo,
' binds the controls to List.ListBind and runs the find bar, whose Where clause reloads List. The
' shared iStatus drives the action bar: 0 means no rows, 1 browsing, 2 adding or copying, and 3
' editing. Saving goes through BefSave, which writes the controls into List, validates them and
' checks for a duplicate ID before ListSave. Text comparison makes Select Case on menu tags
' case-insensitive.
Option Compare Text
Imports Welvotro.Libs

Public Class CL_frmPMscrap
    Inherits Welvotro.Libs.JS_Form
    Private Property List() As New CL_clsPMscrap

    Private Sub GridList()
        Dim zGrid As New Welvotro.Libs.JS_GridLayout
        With zGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    Private Sub LoadCombo()
        Dim zCombo As New CL_cmbPMStage
        With zCombo
            .Combo = cmbStageID
            ' Only stages with IsLocked=0 are offered, so a locked stage cannot be picked for a
            ' record.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        ' The find bar's Where text is passed straight to the list load, and the grid and action
        ' bar then share the same binding source.
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = False
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        'Gen Templ Begin
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        ' Every edit control binds to the same ListBind, so moving the grid row moves the values
        ' shown in the fields.
        txtScrapID.DataBindings.Add(New Binding("Text", List.ListBind, "ScrapID", True))
        txtScrapName1.DataBindings.Add(New Binding("Text", List.ListBind, "ScrapName1", True))
        txtScrapName2.DataBindings.Add(New Binding("Text", List.ListBind, "ScrapName2", True))
        cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
        'Gen Templ End
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        Call List.ListWrite()
        ' The current mode is handed to the list before the duplicate check, so ListExists can see
        ' whether the row is new or edited.
        List.iSave = iStatus
        'Gen Validate Begin
        Dim jValidText0 As Boolean
        Dim jValidText1 As Boolean
        Dim jValidText2 As Boolean
        ' JS_ErrorValidate returns True when a field fails.
        jValidText0 = JS_ErrorValidate(txtScrapID, "")
        jValidText1 = JS_ErrorValidate(cmbStageID, "")
        jValidText2 = JS_ErrorValidate(txtScrapName1, "")
        ' Plain Or is used instead of OrElse, so all three fields are validated and each one that
        ' fails gets its own error mark before the save is refused.
        If jValidText0 Or jValidText1 Or jValidText2 Then
            Return False
        End If
        ' A duplicate ID puts the error icon to the left of the ID box and stops the save.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtScrapID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtScrapID, "Mã phân loại thực hiện bị trùng.")
            Return False
        End If
        'Gen Validate End
        Return True
    End Function
    ''' <summary>
    '''  Sự kiện LOAD form 
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridList()   ' Lưới
        LoadCombo()  ' Thông tin combo...
        DataBind()   ' Gắn nguồn dữ liệu
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets the mode from the row count, for example 0 rows gives 0 and 12 rows
        ' give 1.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
            Case "Update"
                '"MenuID, GridID, ColPrimary, TblUpdate, TblTempl"
                Dim zFrm As New AP.AP_frmExcelUpdate
                With zFrm
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "ScrapID"
                    .TblUpdate = "CL_tblPMscrap"
                    ' The template table name is built from the "z" prefix, JS_OutputName and the
                    ' table suffix.
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpPMscrap"
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Choosing a row returns its ScrapID through MenuAllow.EntryID and closes the form with
        ' OK.
        MenuAllow.EntryID = txtScrapID.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmbStageID_EditValueChanged(sender As Object, e As EventArgs) Handles cmbStageID.EditValueChanged
        txtStageName.Text = cmbStageID.GetColumnValue("StageName1")
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is switched off so that the new blank row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtScrapID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals is case-sensitive and ignores Option Compare, so only the exact ID "ZZZ"
        ' blocks a delete.
        If txtScrapID.Text.Equals("ZZZ") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges drops the removed row from the DataTable, so it is not left as a
            ' pending deletion.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' If the last row was deleted, the position falls back to the new end. For example,
            ' with 5 rows and row 4 deleted, 4 >= 4 moves to row 3.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtScrapName1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() Then
            With List
                If .ListSave() Then iStatus = 1
            End With
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The unsaved new row sits at the current position, so undoing an add removes it
                ' there.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListEdit()
                iStatus = 1
        End Select
        ' The cursor goes back to the row that was current before the add or edit began.
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        btnID.Enabled = (iStatus = 1) AndAlso MenuAllow.IsEdit
        ' The grid and find bar stay disabled while CanClose is false, so the user cannot leave an
        ' unfinished add or edit.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        ' The key field is locked during an edit, so only new or copied rows can take a new ID.
        If iStatus = 3 Then txtScrapID.Enabled = False
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy follows the same permission as Add, so the Ctrl+N shortcut cannot get around it.
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtScrapID.Focus()
    End Sub

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim zFrm As New AP.CL_frmReID
        With zFrm
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtScrapID.Text
            ' The rename dialog gets the current ID and the box's maximum length. On OK, the new
            ' ID it returns is written back into the bound ID field.
            .MaxLen = txtScrapID.Properties.MaxLength
            If .ShowDialog() = DialogResult.OK Then
                txtScrapID.Text = .ID2
            End If
        End With
        zFrm.Dispose()
    End Sub
End Class
