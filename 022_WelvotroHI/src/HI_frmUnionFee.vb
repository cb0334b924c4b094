' Keeps union fee sheets: the find bar fills the header list, and a hidden key box bound to the
' current header row reloads that sheet's employee lines when the row moves on the document page.
' iStatus drives the screen: 0 means no sheets, 1 browsing, 2 a new or copied sheet and 3 editing.
' The action bar's status event opens or locks the grids and detail tools to match. Lines come
' from the employee picker or an Excel import, and saving writes the lines under a new session
' before the header.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.HR

''' <summary>
''' Union fee sheet of one branch over a range of periods (HIUF): the header list with its find bar, and the
''' employees' union fee amounts of the current sheet, filled from picked employees or an Excel file.
''' </summary>
Public Class HI_frmUnionFee
    ''' <summary>
    ''' Holds the header list, its binding source and the current sheet's detail table; every step
    ''' on this screen reads and writes through this one instance.
    ''' </summary>
    Private Property List As New HI_clsUnionFee

#Region "Subs"
    Private Sub GridList()
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        With New JS_GridLayout
            ' The "D" suffix keeps the detail layout apart from the list layout of the same menu.
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .GridLayout()
        End With
        ' Rows can be deleted in the grid, but new rows only come through the picker or the Excel
        ' import.
        With dgvDetail
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
    End Sub
    Private Sub FindBarLoad()
        Dim obj As New JS_Find
        With obj
            .DataField = "PeriodID1"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_PeriodID
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(obj)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        ' Both period combos get the same list, so the two ends of the range are picked from one
        ' set of periods.
        For Each cmb As JS_Combo In {cmbPeriodID1, cmbPeriodID2}
            With New AD_cmbPeriodList
                .Combo = cmb
                .iRange = 0
                .iPeriodic = 1
                .DataLoad()
            End With
        Next
    End Sub
    Private Sub DataBind()
        ' Every control follows ListBind's current row, so moving the list position rewrites
        ' txtMRowID, and its TextChanged reloads the detail.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID1.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID1", True))
        cmbPeriodID2.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID2", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    Private Sub DataFind(_Where As String)
        ' Rebinding the list grid raises dgvList_DataSourceChanged, which resets iStatus to 1 or 0
        ' from the new row count.
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    Private Sub DetailLoad()
        ' Bound text changes fire while the form is still loading; those must not query the
        ' detail.
        If IsShowed = False Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    ''' <summary>
    ''' Step 1 (the detail tools) needs a branch, both periods and an open last period; step 0 (save) also needs detail rows.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' ListWrite runs and the current status is passed to List as iSave before any check.
        List.ListWrite()
        List.iSave = iStatus

        ' Or, unlike OrElse, runs all three checks, so every empty combo gets its error mark at
        ' once rather than only the first.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID1, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID2, "") Then Return False
        If JS_Funs.JS_PeriodLocked(2, cmbPeriodID2.Text, cmbPeriodID2) Then Return False
        If _Step = 1 Then Return True
        ' Commits the cell still being edited, so the row count and the saved lines include it.
        Me.BindingContext.Item(List.DetailData).EndCurrentEdit()
        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Forms Manager"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' The key box stays bound but takes no space; its TextChanged reloads the detail when the row moves.
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' While adding or editing, a moving key must not replace the lines being entered; off the
        ' document page, the load waits for the tab switch.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        If tabList.SelectedTabPage Is pageDoc AndAlso iStatus <= 1 Then DetailLoad()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Actionbar"
    Private Sub SetActionBar()
        ' Runs before delete, edit and save: it gives the action bar the status, key, branch and
        ' the last period's Date2 as the document date before ActionBarGet.
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cmbPeriodID2.GetColumnValue("Date2")
            .ActionBarGet()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The list filter is switched off so it cannot hide the new row.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        ' The key box does not reload here because iStatus is already 2, so the detail is loaded
        ' directly.
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef, JS_ActionBar1.ClickEditBef, JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel = False Then Exit Sub

        ' AcceptChanges keeps the removed row from staying in the table as a pending deletion.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' Example: with three sheets, deleting position 2 leaves two; 2 >= 2, so the list moves to
        ' position 1. Deleting position 0 leaves the next sheet at position 0.
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        ' With no sheets left, no row change fires the key box, so DetailLoad is called directly.
        If iStatus = 0 Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = txtMRowID.Text
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            ' The detail is saved first under a fresh session; the header save then takes it over.
            .SessionID = JS_Funs.JS_NewID
            ' If the lines fail to save, the header is not saved; after a header save, the lines
            ' are reloaded from what was stored.
            If .DetailSave() = False Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undo of an add or copy removes the unsaved row at the current position and accepts
            ' the change, leaving no pending insert.
            Case 2
                iStatus = IIf(List.ListCount < 1, 0, 1)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            ' Undo of an edit rejects every pending header change, then calls ListEdit on the
            ' restored row.
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' Back at the old position the key text does not change, so the detail is reloaded here;
        ' otherwise moving the position fires the key box.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        ' Lines are editable, and the picker and Excel tools are usable, only in status 2 or 3.
        dgvDetail.OptionsBehavior.ReadOnly = iStatus <= 1
        btnSelect.Enabled = iStatus > 1
        btnExcel.Enabled = iStatus > 1
        Select Case iStatus
            Case 2
                cmbBranchID.Focus()
            Case 3
                ' Branch cannot change on an existing sheet.
                cmbBranchID.Enabled = False
                cmbPeriodID1.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        If Sender.Tag = "Copy" Then Copy()
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Works only from browsing with Add allowed; the copy becomes a sheet in status 2, so it
        ' is saved like an added one.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

#Region "Detail"
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' Step 1 checks only the header, so employees can be picked before any line exists.
        If BefSave(1) = False Then Exit Sub
        With New HR_frmEmpMulti
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            If .ShowDialog = DialogResult.OK Then
                ' Each picked employee becomes one new detail row with its row key, ID and name.
                For I As Integer = 0 To .Listed.Count - 1
                    Dim nR As DataRow = List.DetailNew
                    nR.Item("EmpRowID") = .Listed.Item(I).EmpRowID
                    nR.Item("EmpID") = .Listed.Item(I).EmpID
                    nR.Item("EmpName") = .Listed.Item(I).EmpName
                Next
            End If
        End With
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Exit Sub
        ' The template is named after the menu; on OK, Detail_Excel fills List's detail table,
        ' which is then rebound to the grid.
        Dim Frm As New AP_ImportExcel With {.Excel = MenuAllow.MenuID & ".xlsx"}
        If Frm.ShowDialog = DialogResult.OK Then
            JS_Funs.JS_WaitFormShow()
            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData
            JS_Funs.JS_WaitFormClose()
        End If
    End Sub
#End Region

End Class
