' Loads order tracking rows from the MM_spOrderFtrack_Load procedure, using the filters picked in
' the list controls and the period date, and then either shows them in an editable grid or passes
' the same parameters to a report. Me_Load sets up the filter lists, the grid and the action bar,
' and wires the print-bar buttons. Every button funnels into Print with a mode number. Print fills
' ParaFR, and RunSP then replaces DataDetail. Saving goes through FeeSave and then reloads the
' grid. iStatus, set on rebinds and by the edit button, decides whether the grid is read-only and
' whether a double-click opens an order.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Public Class MM_frmOrderFtrack
    ''' <summary>
    ''' Table currently bound to the grid; it is replaced on each successful grid load, and FeeSave
    ''' sends it to the database.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the report call. SessionID is only read in this class, so it has
    ''' to be assigned from outside before Me_Load runs.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
    Private Sub Grid()
        dgcDetail.Dock = DockStyle.Fill

        ' The saved layout is applied first, so the options set below take precedence over it.
        Dim _GrdLay As New Libs.JS_GridLayout With {.GridID = MenuAllow.MenuID, .GridView = dgvDetail}
        _GrdLay.GridLayout()
        _GrdLay = Nothing

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            ' StatusChanged sets this back to False, so row deletion is not kept once the status
            ' changes.
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
    End Sub
    ''' <summary>
    ''' Mode 2 loads the grid, and any other value (1 from print, 3 from pivot) opens the report
    ''' instead.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any filter control's DataSave returns False, the method stops before ParaFR or
        ' DataDetail is touched.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_MOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StageList1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            ' RunSP does not send BranchID, item group, colour or size, so only the report
            ' receives these blank and wildcard values.
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .MOID = AP_MOListed1.Text

            .ItemGrpID = "%"
            .StageID = AP_StageList1.Text
            .ItemID = AP_ItemListed1.Text

            .ColorID = "%"
            .SizeID = "%"

            .IsChecked = optMO.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and RunSP passes it to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMO.Value
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_MOListed1.TextSelected & AP_StageList1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' The previous table is kept so that a failed load, or a report run, leaves DataDetail as
        ' it was; in report mode the freshly loaded table is discarded.
        Dim _KeepDetail As DataTable = DataDetail
        DataDetail = New DataTable

        If Not RunSP() Then
            DataDetail = _KeepDetail
            Exit Sub
        End If

        Select Case _iReturn
            Case 2
                dgcDetail.DataSource = DataDetail
                dgvDetail.ExpandAllGroups()
                dgvDetail.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                JS_ActionBar1.DataSource = DataDetail
                ' When rows arrive, the filter panel auto-hides to give the grid room. An empty
                ' result keeps it visible so the filters can be changed.
                If dgvDetail.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
                DataDetail = _KeepDetail
        End Select
    End Sub
    ''' <summary>
    ''' Exceptions are shown to the user and not rethrown. The result is True only when the procedure returned a table,
    ''' so callers must treat False as "nothing loaded".
    ''' </summary>
    Public Function RunSP() As Boolean
        ' The default False is what callers get when an exception is caught below.
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_spOrderFtrack_Load"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                ' If this call throws, DataDetail stays as the empty table Print created, and
                ' Print then restores the kept one.
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    Public Function FeeSave() As Boolean
        ' Each unchanged, non-deleted row is marked Added, so TableSave receives every row and not
        ' only the edited ones. For example, with three rows of which one was edited, the edited
        ' row stays Modified and the other two become Added.
        For i As Integer = 0 To DataDetail.Rows.Count - 1
            If DataDetail.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DataDetail.Rows(i).RowState = DataRowState.Unchanged Then DataDetail.Rows(i).SetAdded()
            DataDetail.Rows(i).EndEdit()
        Next

        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderFtrack_Save"
            .SqlParaClear()

            ' Parameters are bound by source column name, so DataDetail must contain RowID,
            ' Track01 to Track15 and Remark.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@Track01", SqlDbType.Bit, 2, "Track01")
            .SqlParaAdd("@Track02", SqlDbType.Bit, 2, "Track02")
            .SqlParaAdd("@Track03", SqlDbType.Bit, 2, "Track03")
            .SqlParaAdd("@Track04", SqlDbType.Bit, 2, "Track04")
            .SqlParaAdd("@Track05", SqlDbType.Bit, 2, "Track05")
            .SqlParaAdd("@Track06", SqlDbType.Bit, 2, "Track06")
            .SqlParaAdd("@Track07", SqlDbType.Bit, 2, "Track07")
            .SqlParaAdd("@Track08", SqlDbType.Bit, 2, "Track08")
            .SqlParaAdd("@Track09", SqlDbType.Bit, 2, "Track09")
            .SqlParaAdd("@Track10", SqlDbType.Bit, 2, "Track10")
            .SqlParaAdd("@Track11", SqlDbType.Bit, 2, "Track11")
            .SqlParaAdd("@Track12", SqlDbType.Bit, 2, "Track12")
            .SqlParaAdd("@Track13", SqlDbType.Bit, 2, "Track13")
            .SqlParaAdd("@Track14", SqlDbType.Bit, 2, "Track14")
            .SqlParaAdd("@Track15", SqlDbType.Bit, 2, "Track15")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            ' The save handler reloads the grid only when this returns True.
            Return .TableSave(DataDetail)
        End With
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            .Listed.Except = ""
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With

        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        ' The period control loads before Grid applies the layout, and both run before any data is
        ' requested.
        AP_PeriodDate1.DataLoad()

        Grid()

        With JS_ActionBar1
            ' At start only print and close are enabled.
            .EditEnable = False
            .UndoEnable = False
            .SaveEnable = False
            .PrintEnable = True
            .CloseEnable = True
        End With

        ' These handlers are added here rather than declared with Handles, and they map the
        ' print-bar buttons to modes 1, 2 and 3 of Print.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub dgvDetail_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvDetail.DataSourceChanged
        ' On each rebind, iStatus becomes 1 when the grid has rows and 0 when it is empty.
        iStatus = IIf(dgvDetail.RowCount > 0, 1, 0)
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A status above 1 makes the grid editable in StatusChanged and disables the double-click
        ' navigation.
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo throws away edits by reloading the rows from the database in grid mode.
        Print(2)
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' A failed save keeps the unsaved edits on screen.
        If FeeSave() Then Print(2)
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()

        With dgvDetail
            ' The grid is read-only whenever iStatus is 0 or 1.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
        End With
    End Sub
    Private Sub dgvDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvDetail.RowCellClick
        ' While editing, clicks must not open another window.
        If iStatus > 1 Then Exit Sub
        If e.Clicks > 1 Then
            ' Negative handles, such as group rows or the auto-filter row, carry no OrderID and
            ' are ignored.
            If Not e.RowHandle >= 0 Then Exit Sub

            Dim M As New Libs.JS_MenuAllow
            With M
                .MenuID = "MO"
                .EntryID = dgvDetail.GetRowCellValue(e.RowHandle, "OrderID")
            End With

            ' Opens the MO menu entry for the clicked row's OrderID.
            AP.AP_Menu.MenuMdi(M)
        End If
    End Sub

End Class
