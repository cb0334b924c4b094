' Maintains the list of PM step records for one menu. Every view shares the single List object:
' the grid, the action bar and the bound editor controls all use List.ListBind, so moving the grid
' row changes what the editors show. On load the grid layout and the combos are set up before
' DataBind, which attaches the bindings and runs the first Find; find results come back through
' FindClick into DataFind. iStatus records the mode: 0 when the list is empty, 1 when rows exist,
' 2 while adding or copying, and 3 while editing. The handlers set iStatus and StatusChanged
' reacts to it.
Option Compare Text

Imports Welvotro.Libs

Public Class CL_frmPMStep
    ''' <summary>
    ''' This is the only data holder. Its ListBind is the shared currency source, so changing
    ''' Position here moves the grid and the editors together.
    ''' </summary>
    Private Property List As New CL_clsPMStep

#Region "Form Control"
    Private Sub GridList()
        Dim _Grid As New JS_GridLayout
        With _Grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
    Private Sub LoadCombo()
        ' Both combos list only rows whose IsLocked is 0, so a locked stage or unit cannot be
        ' picked for a new entry.
        With New CL_cmbPMStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbItemUM
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        ' The grid and the action bar get the same ListBind, so navigation and the action bar's
        ' Position and PositionOld refer to the same rows.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DataBind()
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        'Panel Control 
        txtStepID.DataBindings.Add(New Binding("Text", List.ListBind, "StepID", True))
        txtStepName1.DataBindings.Add(New Binding("Text", List.ListBind, "StepName1", True))
        txtStepName2.DataBindings.Add(New Binding("Text", List.ListBind, "StepName2", True))
        cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        cmbUMID.DataBindings.Add(New Binding("Text", List.ListBind, "UMID", True))
        txtCheckText.DataBindings.Add(New Binding("Text", List.ListBind, "CheckText", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        ' The current mode goes to the list before the checks, and ListWrite runs first so that
        ' the checks see the values just typed.
        List.iSave = iStatus
        ' Or does not short-circuit, so all three validations run and every empty required field
        ' can be flagged in a single pass.
        If Libs.JS_Funs.JS_ErrorValidate(Me.txtStepID, "") _
           Or Libs.JS_Funs.JS_ErrorValidate(Me.cmbStageID, "") _
           Or Libs.JS_Funs.JS_ErrorValidate(Me.txtStepName1, "") Then
            Return False
        End If
        ' A duplicate key is reported on txtStepID and blocks the save.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(Me.txtStepID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(Me.txtStepID, "Mã công việc thực hiện bị trùng.")
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        LoadCombo()
        DataBind()
        With JS_ActionBar1
            ' The item's tag is "Copy", and JS_ActionBar1_MenuClick dispatches on that tag.
            .MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        End With
    End Sub
#End Region

#Region "DataGrid Control"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A source with 0 rows gives status 0, and one with 5 rows gives status 1.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

#End Region

#Region "Find Control"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Tag is late-bound, and under Option Compare Text the Case matches ignore letter case.
        Select Case sender.Tag
            Case "Excel" : List.ListImp()
            Case "Update"
                Dim _Frm As New AP.AP_frmExcelUpdate
                With _Frm
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID
                    .GridID = MenuAllow.MenuID
                    .ColPrimary = "StepID"
                    .TblUpdate = "CL_tblPMStep"
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpPMStep"
                    If .ShowDialog = DialogResult.OK Then
                        ' After a successful Excel update the find runs again, so the grid shows
                        ' the new rows.
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' In selection mode the current step ID is handed back through MenuAllow.EntryID and the
        ' dialog closes with OK.
        MenuAllow.EntryID = txtStepID.Text
        DialogResult = DialogResult.OK
    End Sub
#End Region

#Region "Action Bar Control"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is turned off so that the new blank row is not hidden by the active
        ' filter.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtStepID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals compares case-sensitively whatever the Option Compare setting is, so only
        ' the exact ID "ZZZ" is kept from deletion.
        If txtStepID.Text.Equals("ZZZ") Then Return
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges stops the removed row from remaining as a pending change in ListData.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' With 3 rows, deleting position 2 leaves 2 rows; since 2 >= 2, MoveLast goes to
            ' position 1. Deleting position 0 keeps position 0.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        List.ListEdit()
        txtStepName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.DataPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' iStatus returns to 1 only when ListSave succeeds; otherwise the form stays in add or
        ' edit mode.
        If BefSave() = False Then Return
        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' An unsaved new row is removed at the current position, and the status then
                ' follows the remaining count.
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
        ' The row that was current before Add or Edit becomes current again.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Renaming the ID is allowed only while browsing and only with edit permission. The filter
        ' is active only in statuses 0 and 1. In edit mode the key box is disabled.
        btnID.Enabled = iStatus = 1 AndAlso MenuAllow.IsEdit
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then
            txtStepID.Enabled = False
        End If
    End Sub
#End Region

#Region "Action Bar Menu"
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Pressing N here runs the same Copy as the menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy follows the same add permission as Add, and it enters status 2 before ListCopy
        ' fills the new row.
        If JS_ActionBar1.AddEnable = False Then Return
        iStatus = 2
        List.ListCopy()
        txtStepID.Focus()
    End Sub
#End Region

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim _Frm As New AP.CL_frmReID
        With _Frm
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtStepID.Text
            ' The dialog is given the text box length limit, so the new ID it returns fits the
            ' field.
            .MaxLen = txtStepID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                txtStepID.Text = .ID2
            End If
        End With
        ' A form opened with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        _Frm.Dispose()
    End Sub

End Class
