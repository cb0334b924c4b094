' Drives a daily production schedule screen. The user picks a department, machine category, work
' date, shift and optional model, production line and machine lists, and the schedule rows for
' that selection load into a banded grid. The add button runs BefLoad and then ItemLoad. ItemLoad
' resolves the plan key through GetPlanID before it calls Plan.ListLoad. Rows are added, edited,
' deleted, copied or imported from Excel through the shared Plan object, and each of these reloads
' the grid. Changing any header field empties the loaded rows and clears Plan.Daily.MRowID, so
' later actions act on a fresh load.
Imports DevExpress.Data.Filtering.Helpers
Imports Welvotro.CL
Imports Welvotro.Libs

Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars.Docking2010

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid


Public Class YP_frmDailySche
#Region "Global Variable"
    ''' <summary>
    ''' Shared state for the whole screen and handed to the add and edit dialogs; Plan.Daily holds
    ''' the current selection, and a blank MRowID means no plan has been resolved.
    ''' </summary>
    Private Property Plan As New YP_clsDailySche
    Private Property Setup As New YP_clsSetup
    Private Property DataSlkItem As New DataTable
#End Region

    ''' <summary>
    ''' Setup.DataGet runs first because the department, machine category and production line
    ''' defaults below are read from Setup.
    ''' </summary>
    Private Sub IniForm()
        'Load Setup
        Setup.DataGet()
        'Load Grid Item
        dgcItem.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = "YPI"
            .BandGrid = dgbItem
            .Layout()
        End With
        dgbItem.IsCustomSelection = True
        'Load Grid InstBal
        dgcInstBal.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "YPB"
            .GridView = dgvInstBal
            .Layout()
        End With

        'Layout Column
        Select Case Welvotro.Libs.JS_Funs.JS_Substring(MenuAllow.MenuID, 0, 3)
            Case "YPE"
                With dgbItem
                    .Columns("Noted1").Visible = True
                    .Columns("Noted2").Visible = True
                    .Columns("Noted1").Caption = "Túi PE"
                    .Columns("Noted2").Caption = "Dãy máy"
                End With
            Case "YPP"
                With dgbItem
                    .Columns("Noted1").Visible = True
                    .Columns("Noted1").Caption = "Số thứ tự"
                End With
        End Select

        'Load to search
        With New CL_slkDepartList
            ' Department choices can only be used when the user may add or edit.
            .IsAllow = MenuAllow.IsAdd OrElse MenuAllow.IsEdit
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy)
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False

        With New EM_slkMacCate
            .Search = slkMacCateID
            ' Only unlocked categories with IsCap=1 are offered.
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False

        With AP_ModelListed1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            ' Starting restriction only; AP_ModelListed1_BefFind replaces it before each lookup.
            .Listed.Except = "(M.IsLocked=0)"
        End With

        With AP_ProdLine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
            .Text = Setup.ProdLineID
        End With

        With AP_Machine1
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            ' Starting restriction only; AP_Machine1_BefFind replaces it before each lookup.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        cldWorkDate.DateTime = Today
    End Sub

    ''' <summary>
    ''' Needs add permission, and reloads the grid only when ListCopy reports success.
    ''' </summary>
    Private Sub ItemCopy()
        If Not MenuAllow.IsAdd Then Exit Sub

        If Plan.ListCopy Then
            ItemLoad()
        End If
    End Sub

    ''' <summary>
    ''' Opens the add dialog with the clicked row as its template. The shift sets default times on
    ''' today's date, not on the chosen work date. Shift 1N gets 06:00 to 18:00. Any other shift
    ''' starts at 18:00 and ends 12 hours later, at 06:00 the next day.
    ''' </summary>
    Private Sub ItemAdd(row As DataRow)
        If Not MenuAllow.IsAdd Then Exit Sub

        Dim frmLoads As New YP_frmDailyScheAdd
        With frmLoads
            .MenuAllow = MenuAllow.Clone
            ' The dialog gets a cloned permission set whose menu ID ends in "A"; the edit dialog
            ' below uses "E".
            .MenuAllow.MenuID = MenuAllow.MenuID & "A"
            .DataSlkItem = DataSlkItem
            .Plan = Plan
            .PlanRow = Libs.JS_Data.JS_CopyRow(row)
            If Plan.Daily.ShiftCode.Equals("1N") Then
                .PlanRow("Time1") = New Date(Today.Year, Today.Month, Today.Day, 6, 0, 0)
                .PlanRow("Time2") = New Date(Today.Year, Today.Month, Today.Day, 18, 0, 0)
            Else
                .PlanRow("Time1") = New Date(Today.Year, Today.Month, Today.Day, 18, 0, 0)
                .PlanRow("Time2") = CDate(.PlanRow("Time1")).AddHours(12)
            End If
            ' The grid is reloaded only when the dialog closes with OK.
            If .ShowDialog = DialogResult.OK Then
                ItemLoad()
            End If
        End With
    End Sub

    Private Sub ItemEdit(row As DataRow)
        If Not MenuAllow.IsEdit Then Exit Sub
        ' A row whose RowID is blank has no saved entry to edit.
        If row("RowID").Equals("") Then Exit Sub

        Dim frmLoads As New YP_frmDailyScheEdit
        With frmLoads
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = MenuAllow.MenuID & "E"
            .Plan = Plan
            .PlanRow = Libs.JS_Data.JS_CopyRow(row)
            If .ShowDialog = DialogResult.OK Then
                ItemLoad()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears earlier error marks and validates the header. Or, not OrElse, makes both pickers
    ''' validate, so both can be marked at once. The shift must be 1N or 2D.
    ''' </summary>
    Private Function BefLoad() As Boolean
        JS_ErrorPro.Clear()
        If JS_Funs.JS_ErrorValidate(slkMacCateID, "") Or JS_Funs.JS_ErrorValidate(slkDepartID, "") Then
            Return False
        End If
        If Not {"1N", "2D"}.Contains(CStr(optShift.EditValue)) Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If

        ' All three lists are saved under the plan's session ID, and the first list that fails to
        ' save stops the load.
        AP_ModelListed1.Listed.SessionID = Plan.Daily.SessionID
        AP_ProdLine1.Listed.SessionID = Plan.Daily.SessionID
        AP_Machine1.Listed.SessionID = Plan.Daily.SessionID

        If Not AP_ModelListed1.DataSave() Then Return False
        If Not AP_ProdLine1.DataSave() Then Return False
        If Not AP_Machine1.DataSave() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Copies the header fields into Plan.Daily and looks up the plan; returns False when no plan
    ''' row is found (blank MRowID), which stops every caller.
    ''' </summary>
    Private Function GetPlanID() As Boolean
        Plan.MenuID = MenuAllow.MenuID
        With Plan.Daily
            .TransID = MenuAllow.MenuID.Substring(0, 3)
            .DepartID = slkDepartID.Text
            .MacCateID = slkMacCateID.Text
            .WorkDate = CDate(cldWorkDate.Text)
            .ShiftCode = CStr(optShift.EditValue)
            .ModelID = AP_ModelListed1.Text
            .ProdLineID = AP_ProdLine1.Text
            .MachineID = AP_Machine1.Text
            .DataGet()
            ' Callers stop when this returns False.
            If .MRowID.Equals("") Then Return False
        End With

        Return True
    End Function

    ''' <summary>
    ''' Reads the balance data for the plan already resolved in Plan.Daily and binds it to the
    ''' second grid, with a wait form shown meanwhile.
    ''' </summary>
    Private Sub InstBalGet()
        JS_Funs.JS_WaitFormShow()

        Plan.Daily.InstDataGet()
        dgcInstBal.DataSource = Plan.Daily.InstData

        JS_Funs.JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Stops quietly if the plan can't be resolved or the list fails to load.
    ''' </summary>
    Private Sub ItemLoad()
        If Not GetPlanID() Then Exit Sub
        If Not Plan.ListLoad() Then Exit Sub
        dgcItem.DataSource = Plan.ListData
        dgbItem.ExpandAllGroups()

        ' DockPanel1 is set to auto-hide only when rows came back; on an empty result it keeps its
        ' state.
        If dgbItem.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Plan.MenuID = MenuAllow.MenuID
        Plan.Daily.TransID = MenuAllow.MenuID.Substring(0, 3)
        IniForm()
        ' The add handler is attached only after IniForm has set up the pickers and lists it
        ' depends on.
        AddHandler JS_ActionBar1.ClickAdd, AddressOf ClickAdd
    End Sub

    Private Sub ClickAdd(sender As Object, e As EventArgs)
        ' Re-enabled before validation, so the button stays usable whether or not the load goes
        ' ahead.
        JS_ActionBar1.AddEnable = True
        If Not BefLoad() Then Exit Sub

        ItemLoad()
    End Sub

    Private Sub grbEntry_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbEntry.CustomButtonClick
        ' Only the custom button tagged "Excel" is handled here.
        If Not e.Button.Properties.Tag.Equals("Excel") Then Exit Sub

        If Not BefLoad() Then Exit Sub
        ' Import needs both a valid header and an existing plan, because ListExcel writes into the
        ' resolved plan.
        If Not GetPlanID() Then Exit Sub

        With New Welvotro.Libs.AP_ImportExcel
            .Excel = "YPS.xlsx"
            If .ShowDialog = DialogResult.OK Then
                JS_Funs.JS_WaitFormShow()
                If Plan.ListExcel() Then
                    ItemLoad()
                    JS_Funs.JS_ShowAlert(Me, "Đã nhận dữ liệu thành công", "Thông báo . . .")
                End If
                ' Closed whether or not ListExcel succeeded.
                JS_Funs.JS_WaitFormClose()
            End If
        End With
    End Sub

    Private Sub tabGrid_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles tabGrid.SelectedPageChanged
        If e.Page Is page2 Then
            ' Lets the tab switch paint before the balance query blocks the UI; the balance is
            ' re-read on every visit to page2.
            Application.DoEvents()
            InstBalGet()
        End If
    End Sub

    Private Sub slkDepartID_BeforePopup(sender As Object, e As EventArgs) Handles slkDepartID.BeforePopup
        ' The filter is rebuilt from Setup on every popup.
        slkDepartID.Filter = Setup.DepartFilter()
    End Sub

    Private Sub slkMacCateID_BeforePopup(sender As Object, e As EventArgs) Handles slkMacCateID.BeforePopup
        slkMacCateID.Filter = Setup.MacCateFilter()
    End Sub

    Private Sub EditValueChanged(sender As Object, e As EventArgs) _
        Handles slkDepartID.EditValueChanged, slkMacCateID.EditValueChanged,
                cldWorkDate.EditValueChanged, optShift.EditValueChanged

        ' Nothing to clear before the first load.
        If Plan.ListData Is Nothing Then Exit Sub
        Plan.ListData.Rows.Clear()
        ' Clearing MRowID forces the next action to resolve the plan again for the new header
        ' values.
        Plan.Daily.MRowID = ""
    End Sub

    Private Sub dgbItem_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) _
        Handles dgbItem.RowCellClick

        If Not MenuAllow.IsAdd Then Exit Sub

        ' A double click on a data row opens the add dialog with that row as template; negative
        ' row handles are group rows and are ignored.
        If CType(e, MouseEventArgs).Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            Dim row As DataRow = dgbItem.GetDataRow(e.RowHandle)
            ItemAdd(row)
        End If
    End Sub

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ' Only the QtyUM1 column is tinted; BackColor2 matches so no gradient shows.
        Select Case e.Column.Name
            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub

    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Header buttons act only once rows are loaded.
        If Not dgbItem.RowCount > 0 Then Exit Sub

        If CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag.Equals("Copy") Then
            Dim qtyHdr As Decimal = CDec(dgbItem.Columns("QtyUM1").SummaryItem.SummaryValue)

            ' Copy runs only while the QtyUM1 grand total is zero or less; for example, a total of
            ' 0 allows it and a total of 120 blocks it.
            If qtyHdr > 0 Then Exit Sub
            ItemCopy()
        Else
            Dim itemRow As DataRow = dgbItem.GetDataRow(dgbItem.FocusedRowHandle)

            ' Add, edit and delete need a focused data row; without one the click is ignored.
            If itemRow Is Nothing Then Exit Sub

            Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
                Case "Add"
                    ItemAdd(itemRow)
                Case "Edit"
                    ItemEdit(itemRow)
                Case "Del"
                    If Not MenuAllow.IsDel Then Exit Sub
                    If Not Welvotro.AP.Func.AP_ConfirmAlert() = DialogResult.OK Then Exit Sub

                    ' Delete works on the check-box selection, not on the focused row.
                    For Each row As DataRow In dgbItem.CheckSelection.SelectedRows
                        ' A row with a blank RowID is skipped. Rows after it are still
                        ' deleted and the grid is reloaded.
                        If row("RowID").Equals("") Then Continue For
                        Plan.ListDel(CStr(row("RowID")))
                    Next
                    ItemLoad()
            End Select
        End If
    End Sub

    Private Sub AP_ModelListed1_BefFind(sender As Object, e As EventArgs) Handles AP_ModelListed1.BefFind
        ' The model lookup is narrowed to the chosen machine category each time; single quotes are
        ' doubled so the text stays one SQL literal.
        AP_ModelListed1.Listed.Except = "((M.IsLocked=0) AND (C.IsCap=1) AND (M.MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
    End Sub

    Private Sub AP_Machine1_BefFind(sender As Object, e As EventArgs) Handles AP_Machine1.BefFind
        With AP_Machine1
            ' With no real production line chosen (blank, "%" or "<LISTED>"), machines are
            ' filtered by category; otherwise only by production line, and the category is not
            ' applied.
            If {"", "%", "<LISTED>"}.Contains(AP_ProdLine1.Text) Then
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (MacCateID='" & slkMacCateID.Text.Replace("'", "''") & "'))"
            Else
                .Listed.Except = "((IsLocked=0) AND (IsCap=1) AND (ProdLineID='" & AP_ProdLine1.Text.Replace("'", "''") & "'))"
            End If
        End With
    End Sub
End Class
