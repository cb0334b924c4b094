' Keeps the meal documents: a list grid of headers loaded by the find bar, and a document tab
' whose header boxes and line grid follow the list's current row. iStatus drives the screen: 0 is
' no rows, 1 is browsing, 2 is adding and 3 is editing. StatusChanged switches what can be typed.
' The lines are reloaded only while browsing, when the bound key changes or the document tab
' opens. Save checks the header and lines, writes the lines under a fresh session and then the
' header. The tools popup fills lines from the server or from an employee picker.
Imports Welvotro.AP
Imports Welvotro.CL

''' <summary>
''' Menu HRFU: the meal documents of a period (HR_clsFoods): a header by branch, department and
''' period, and the employees' meal lines below it.
''' </summary>
Public Class HR_frmFoods
    Inherits JS_Form

    ''' <summary>
    ''' Holds the header table and its binding source, the line table, the session and the save
    ''' status that every handler reads or changes.
    ''' </summary>
    Private Property List As New HR_clsFoods

#Region "Subs"
    ''' <summary>
    ''' The criteria panel starts hidden.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
    End Sub
    Private Sub FindBarLoad()
        ' The find bar starts filtered to the current period.
        Dim obj As New JS_Find With {.DataField = "PeriodID", .DataFunc = "Like", .DataValue = JS_PeriodID}
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(obj)
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' The branch combo lists only unlocked branches.
    ''' </summary>
    Private Sub ComboLoad()
        With New AD_cmbDepartList
            .Combo = cmbDepartID
            .IsAllow = True
            .DataLoad()
        End With
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AD_cmbPeriodList
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Binding to ListBind makes each box follow the current list row. Moving the row changes
    ''' txtMRowID, and its TextChanged reloads the lines.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    ''' <summary>
    ''' The grid and the action bar share one binding source, so their positions move together.
    ''' </summary>
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Each load replaces the line grid's source with List.EmpData as freshly loaded.
    ''' </summary>
    Private Sub DetailLoad()
        ' No lines are loaded before the form has been shown.
        If IsShowed = False Then Exit Sub
        List.EmpLoad()
        dgcDetail.DataSource = List.EmpData
    End Sub
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The "D" suffix keeps the lines' layout apart from the list's under the same menu.
            .GridID = MenuAllow.MenuID + "D"
            .GridView = dgvDetail
            .Layout()
        End With
        ' Lines are typed in place, and several cells can be selected at once.
        With dgvDetail
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        End With
        ' The meal column offers the meal list when the layout gives it a combo editor.
        Dim col = dgvDetail.Columns("FoodsID")
        ' If the column is missing or its editor is not a JS_ComboX, objFoods is Nothing and no
        ' meal list is loaded.
        Dim objFoods As JS_ComboX = If(col Is Nothing, Nothing, TryCast(col.ColumnEdit, JS_ComboX))
        If objFoods IsNot Nothing Then
            With New HR_cmbFoods
                .ComboX = objFoods
                .Where = " WHERE (IsLocked=0)"
                .DataLoad()
            End With
        End If
    End Sub
    ''' <summary>Step 1 is the lighter check of the tool buttons: branch and period only.</summary>
    Private Function BefSave(_Step As Byte) As Boolean
        ' Clears the marks of the previous check. The header is written and the status handed to
        ' List before any test can return.
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, so both combos are validated and both can show their error at once.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Then Return False
        If JS_Funs.JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Return False
        If _Step = 1 Then Return True
        ' Moving focus and ending the current edits push any value still being typed into ListData
        ' and EmpData before the checks read them.
        txtMemo2.Focus()
        Me.BindingContext.Item(List.ListData).EndCurrentEdit()
        Me.BindingContext.Item(List.EmpData).EndCurrentEdit()
        ' A document with no lines is refused, and the message goes out through the action bar.
        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        Return IsCheckDetail()
    End Function
    ''' <summary>Each line needs an employee, a meal and a day.</summary>
    Private Function IsCheckDetail() As Boolean
        ' Old marks are cleared first, so only the current gaps are flagged.
        dgvDetail.ErrorReset()
        List.EmpData.AcceptChanges()
        For Each Row As DataRow In List.EmpData.Rows
            With Row
                .ClearErrors()
                For Each fld In {"EmpRowID", "FoodsID", "WorkDate"}
                    ' A cell that JS_IsNull turns into "" counts as missing. For example, a line
                    ' with an employee and a day but no meal gets an error on FoodsID and a row
                    ' error, so the check returns False.
                    If JS_IsNull(.Item(fld), "").ToString().Equals("") Then .SetColumnError(fld, "Ô (Cell) này bắt buộc nhập.")
                Next
                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        Return Not List.EmpData.HasErrors
    End Function
#End Region

#Region "Forms Manager"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' MenuID is set first because the grid layouts and find bar below are keyed on it.
        List.MenuID = MenuAllow.MenuID
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        ' Binding follows the combo loads, so the bound values can be shown against loaded lists.
        DataBind()
        ' The key box stays bound but takes no space; its TextChanged reloads the lines.
        txtMRowID.Width = 0
        ' Adds the Copy entry to the Add button's menu; the same copy is also reachable by Ctrl+N.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' While adding or editing the lines on screen belong to the user, so a key change must not
        ' reload them. On another tab the reload waits until the document tab opens.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        ' Opening the document tab while browsing catches up on a reload that TextChanged skipped.
        If tabList.SelectedTabPage Is pageDoc AndAlso iStatus <= 1 Then DetailLoad()
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' The status follows the row count on every rebind: 1 with headers, 0 without.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub cmbDepartID_TextChanged(sender As Object, e As EventArgs) Handles cmbDepartID.TextChanged
        ' Picking a department fills the branch with that department's branch. While adding or
        ' editing, the branch can be chosen by hand only when no department is set.
        cmbBranchID.Text = cmbDepartID.GetColumnValue("BranchID")
        If iStatus <= 1 Then Exit Sub
        cmbBranchID.Enabled = cmbDepartID.Text.Equals("")
    End Sub
#End Region

#Region "Actionbar"
    ''' <summary>
    ''' Fills the facts the action bar checks before a delete, edit or save. The document date is
    ''' the period's last day (Date2).
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cmbPeriodID.GetColumnValue("Date2")
            .ActionBarGet()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' Status 2 stops txtMRowID_TextChanged from reloading the lines, so the new document's
        ' lines are loaded here explicitly.
        List.ListAdd()
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" means the action bar's check refused the delete.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel = False Then Exit Sub
        ' The row goes at the position saved before the delete. Accepting changes drops it from
        ' the table for good.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' Keeps the position in range. For example, with three rows and position 2 deleted, Count
        ' becomes 2, so 2 >= 2 moves to the last row, position 1.
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        ' With no rows left no key changes, so the lines must be reloaded explicitly.
        If iStatus = 0 Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A Tag of "Deny" means the action bar's check refused the edit.
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print uses the document key as its session.
        List.SessionID = txtMRowID.Text
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Step 0 runs the full check, lines included.
        If BefSave(0) = False Then Exit Sub
        With List
            ' The lines go first under a new session; the header save takes them in.
            .SessionID = JS_Funs.JS_NewID
            ' If the lines fail to save, the header is not saved.
            If .EmpSave() = False Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                ' After a successful save the screen is back to browsing and the lines are
                ' reloaded from the server.
                DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the new row. For example, with one header (the new one)
                ' the status becomes 0; with more it becomes 1.
                iStatus = IIf(List.ListCount < 2, 0, 1)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Edits are dropped and List is told to redo its edit state from the restored row.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' Going back to the old position reloads the lines through the key binding. If the
        ' position is already there, nothing changes, so DetailLoad runs explicitly.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' The list grid and find bar are blocked whenever CanClose is False.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgvDetail
            ' The lines can be typed, added and deleted only while adding or editing.
            .OptionsBehavior.ReadOnly = iStatus <= 1
            .OptionsBehavior.AllowAddRows = IIf(iStatus > 1, DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
            .OptionsBehavior.AllowDeleteRows = .OptionsBehavior.AllowAddRows
        End With
        Select Case iStatus
            Case 2
                ' A new document starts at the department, which also fills the branch.
                cmbDepartID.Focus()
            Case 3
                ' The branch of a saved document stays.
                cmbBranchID.Enabled = False
                cmbPeriodID.Focus()
        End Select
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' The menu entry added in Me_Load carries the Tag "Copy".
        If Sender.Tag = "Copy" Then Copy()
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copying works only while browsing and when the action bar allows adding. The status goes
        ' to 2 before ListCopy, so the key change it causes does not reload the lines.
        If JS_ActionBar1.AddEnable = False OrElse iStatus <> 1 Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

#Region "Detail"
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' Only the header button tagged "Tool" toggles the tools popup.
        If e.Button.Tag <> "Tool" Then Exit Sub
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' The tools change the lines, so they work only while adding or editing.
            btnGet.Enabled = iStatus > 1
            btnSelect.Enabled = iStatus > 1
        End If
    End Sub
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        ' Step 1 needs only the branch and the period, which EmpGet uses.
        If BefSave(1) = False Then Exit Sub
        ' The popup is held open during the load and released afterwards.
        flpTools.Options.CloseOnOuterClick = False
        JS_Funs.JS_WaitFormShow()
        ' The fetched lines replace the grid's source in one go.
        List.EmpGet()
        dgcDetail.DataSource = List.EmpData
        JS_Funs.JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With New HR_frmEmpMulti
            ' The picker is limited to the document's branch and department.
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = cmbDepartID.Text
            If .ShowDialog = DialogResult.OK Then
                ' Each picked employee becomes a new line dated on the period's first day.
                For I As Integer = 0 To .Listed.Count - 1
                    Dim nR As DataRow = List.EmpNew
                    nR.Item("EmpRowID") = .Listed.Item(I).EmpRowID
                    nR.Item("EmpID") = .Listed.Item(I).EmpID
                    nR.Item("EmpName") = .Listed.Item(I).EmpName
                    ' If the period has no Date1, today's date is used instead.
                    nR.Item("WorkDate") = cmbPeriodID.GetColumnValue("Date1", Date.Today)
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region
End Class
