' Runs an order tracking screen. A popup of filter pickers holds the selection. Print copies it
' into ParaFR and runs MM_spOrderFtrack_Load. The result either fills the grid or, on the print
' path, is put aside after a report is shown. ListData is the one table shared by the grid, the
' action bar and FeeSave, which writes every non-deleted row back through MM_spOrderFtrack_Save.
' Undo and a successful Save both go back through Print, so they reload from the database, and
' iStatus decides in StatusChanged whether the grid can be edited.
Imports DevExpress.XtraBars.Docking2010
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class MM_frmOrderFtrack_
    ''' <summary>
    ''' Holds the last loaded table; the grid, the action bar and FeeSave must all work on this same
    ''' instance.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Filled by Print and then read by RunSP and ReportShow; SessionID is read here but never set
    ''' in this class.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

    Private Sub IniForm()
        flpOption.ShowPopup()
        ' The pickers are set up only once, while the branch picker's ListID is still empty, so
        ' reopening the popup keeps the earlier selections.
        If AP_Branch1.Listed.ListID.Equals("") Then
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
                ' Only the object picker gets a non-empty Except expression, built on the
                ' IsDepartment and IsVendor flags; the MO picker gets an empty one.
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
            AP_PeriodDate1.DataLoad()
        End If
    End Sub
    Private Sub GridView()
        ' The saved layout keyed by the menu id is applied first, so the option settings below win
        ' over it.
        Dim GrdLayout As New JS_GridLayout
        With GrdLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .GridLayout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            ' StatusChanged later sets this back to False along with AllowAddRows.
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must save in turn; the first failure leaves ParaFR and ListData untouched.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_MOListed1.DataSave() Then Exit Sub
        If Not AP_ObjListed1.DataSave() Then Exit Sub
        If Not AP_StageList1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' The branch scope travels as the IsBranch flag, not as an id.
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .MOID = AP_MOListed1.Text
            ' ItemGrpID, ColorID and SizeID are not among RunSP's parameters; they reach only
            ' ReportShow through ParaFR.
            .ItemGrpID = "%"
            .StageID = AP_StageList1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = optMO.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' True only on the grid path; the Print button passes 1, so the report path runs with
            ' False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMO.Value
            ' The caption is the pickers' TextSelected values joined with no separator, branch
            ' first.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_MOListed1.TextSelected + AP_StageList1.TextSelected + AP_ItemListed1.TextSelected
        End With
        ' Keeps the current table so that a failed load or a report-only load does not replace
        ' what the grid shows.
        Dim _KeepData As DataTable = ListData
        If Not RunSP() Then
            ListData = _KeepData
            Exit Sub
        End If
        Select Case _iReturn
            Case 2
                dgcDetail.DataSource = ListData
                JS_ActionBar1.DataSource = ListData
            Case Else
                ' _ParaFR is the backing field of the ParaFR auto-property, so the report gets the
                ' values set above. ListData is then put back so FeeSave keeps saving the table
                ' bound to the grid.
                Call MenuFR.ReportShow(_ParaFR)
                ListData = _KeepData
        End Select
    End Sub

    Private Function RunSP() As Boolean
        Dim _bReturn As Boolean = False
        ' Any error is caught here and only comes back as False; Print then puts back the table it had.
        Try
            With JS_SVR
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
                ' iFilter carries optMO.Value; the procedure's item parameter is named @FItemID.
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ListData = .ReturnDataTable()
            End With
            ' A call that returns Nothing counts as a failure, the same as an exception.
            If Not ListData Is Nothing Then _bReturn = True
        Catch ex As Exception
        End Try
        Return _bReturn
    End Function

    Public Function FeeSave() As Boolean
        Dim I As Integer
        ' An empty table skips the loop and still goes on to TableSave.
        For I = 0 To ListData.Rows.Count - 1
            If ListData.Rows(I).RowState = DataRowState.Deleted Then Continue For
            ' SetAdded only works on Unchanged rows, hence the check. After the loop no loaded row
            ' is Unchanged: each is Added, Modified or still Deleted, so every kept row goes to
            ' the save, not only edited ones.
            If ListData.Rows(I).RowState = DataRowState.Unchanged Then
                ListData.Rows(I).SetAdded()
            End If
            ListData.Rows(I).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderFtrack_Save"
            .SqlParaClear()
            ' The last argument of each SqlParaAdd is a column name of ListData; the fifteen Track
            ' flags and Remark are the fields sent back.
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
            Return .TableSave(ListData)
        End With
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridView()
        With JS_ActionBar1
            ' Editing and saving start off; only printing and closing are offered until data is
            ' loaded.
            .EditEnable = False
            .UndoEnable = False
            .SaveEnable = False
            .PrintEnable = True
            .CloseEnable = True
        End With
    End Sub

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles grpLeft.CustomButtonClick
        ' Closing on outer clicks is switched off during the toggle and restored afterwards, so
        ' this button click is not taken as a click outside the popup.
        flpOption.Options.CloseOnOuterClick = False
        If flpOption.IsPopupOpen Then
            flpOption.HidePopup()
        Else
            ' Opening goes through IniForm, which shows the popup and does the one-time picker
            ' setup.
            Call IniForm()
        End If
        flpOption.Options.CloseOnOuterClick = True
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub dgvDetail_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetail.DataSourceChanged
        ' 1 when the new source has rows, 0 when it is empty; StatusChanged keeps the grid
        ' read-only for both.
        iStatus = IIf(dgvDetail.RowCount > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Any iStatus above 1 makes StatusChanged turn off ReadOnly on the grid.
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo reloads through the grid path, so a new table replaces ListData and unsaved edits
        ' are dropped.
        Call Print(2)
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Call Print(1)
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The grid reloads only after a successful save; on False the edited table stays bound.
        If FeeSave() Then
            Call Print(2)
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        ' The filter group is enabled only while CanClose holds.
        grpLeft.Enabled = CanClose
        With dgvDetail
            ' For example, iStatus 3 from the Edit button gives False (editable), while 0 or 1
            ' gives True.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
        End With
    End Sub
End Class
