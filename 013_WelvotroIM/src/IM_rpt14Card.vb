' Runs the stored procedure IM_rpt13Ledger with the chosen branch, account, store, location, item
' group, item, ABC, color and size filters, then shows the rows as a printed report, a grid or a
' pivot. The JS_PrintBar1 toolbar events lead here: ClickBef can refuse the run, and ClickPrint,
' ClickGrid and ClickPivot call Print with mode 1, 2 or 3. Print saves the pickers, copies the
' filter values into ParaFR and calls RunSP, which fills DataDetail. ParaFR is the shared state:
' Print writes it, and when IsThrilldown is set, Me_Activated reads it back into the controls
' before printing. Each check box shows or hides both its picker and the grid column of the same
' name.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPivotGrid
Imports Welvotro.FR

Public Class IM_rpt14Card

#Region " Khai bao bien "
    ''' <summary>
    ''' Replaced on every Print run; RunSP stores the procedure's table here, and only grid mode 2
    ''' binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Parameters shared by Print, RunSP, the report and pivot viewers and Me_Activated; a caller
    ''' that sets IsThrilldown fills it so that activation replays the run.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

#End Region

#Region "Grid"
    ''' <summary>
    ''' Columns are generated from the data source only when the band layout defined none, so
    ''' columns already laid out are kept.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' The six named columns must already exist in the grid, which is why Me_Load calls this after
    ''' IniGrid.
    ''' </summary>
    Private Sub HideAmtValue()
        With dgbGrid
            .Columns("IvmAcctID").Visible = Me.chkIsAcct.Checked
            .Columns("StoreID").Visible = Me.chkIsStore.Checked
            .Columns("LocalID").Visible = Me.chkIsLocal.Checked
            .Columns("AbcID").Visible = Me.chkIsAbc.Checked
            .Columns("ColorID").Visible = Me.chkIsColor.Checked
            .Columns("SizeID").Visible = Me.chkIsSize.Checked
        End With
    End Sub

#End Region

#Region "Func"

    ''' <summary>
    ''' iReturn selects the output: 2 is the grid, 3 the pivot, and 1 or any other value the report
    ''' viewer. A False from any of the five DataSave calls stops the run before ParaFR changes; the
    ''' location, ABC, color and size lists are read without a DataSave call.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_StoreListed1.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LocalList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .AbcID = AP_AbcList1.Text
            .ColorID = AP_ColorList1.Text
            .SizeID = AP_SizeList1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode 2 sends @IsReturn as True.
            .IsReturn = CBool(iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Joins the selected text of all nine pickers in a fixed order, with no separator
            ' added here.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_LocalList1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_AbcList1.TextSelected & AP_ColorList1.TextSelected & AP_SizeList1.TextSelected
        End With

        '----------------------------------------------------------------------------------------------------------------
        DataDetail = New DataTable
        ' An exception (shown to the user by RunSP) or a Nothing result ends the run; the grid
        ' keeps its earlier data source.
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'Pivot
                Dim ctl As New FR_clsPivot
                With ctl
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derived from the form name; for example a name "IM_frmX" gives "IM_rptX",
                    ' and a name without "_frm" is kept as it is.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' JS_OutputName is the same value that RunSP passes as @OutputName, so this
                    ' query and the procedure call use the same name.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp13Ledger2]"
                End With
                FR_MenuFR.PivotShow(ctl)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table; an empty table still counts as
    ''' success.
    ''' </summary>
    Function RunSP() As Boolean
        ' Exceptions are shown to the user; False is the only signal the caller gets.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt13Ledger"
                ' JS_SVR is shared, so its parameter list is cleared before this call's parameters
                ' are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@AbcID", ParaFR.AbcID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The six check box flags go with their filters and match the grid columns that
                ' the CheckedChanged handlers toggle.
                .SqlParaAdd("@IsAcct", chkIsAcct.Checked)
                .SqlParaAdd("@IsStore", chkIsStore.Checked)
                .SqlParaAdd("@IsLocal", chkIsLocal.Checked)
                .SqlParaAdd("@IsAbc", chkIsAbc.Checked)
                .SqlParaAdd("@IsColor", chkIsColor.Checked)
                .SqlParaAdd("@IsSize", chkIsSize.Checked)
                ' The % suffix makes this a fixed Integer 1.
                .SqlParaAdd("@IsQty", 1%)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

#End Region

#Region "Form Event"
    ''' <summary>
    ''' Runs on every activation but acts only while IsThrilldown is set; iReport is raised to at
    ''' least 3 (1 becomes 3, 4 stays 4). The location, ABC, color and size pickers are not
    ''' restored, so they keep their current text.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not ParaFR.IsThrilldown Then Exit Sub
        If ParaFR.iReport < 3 Then ParaFR.iReport = 3
        AP_iData1.Value = ParaFR.iData
        AP_Branch1.Text = ParaFR.BranchID : AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' A placeholder of "<Listed>" inside the passed ID is turned into "%" for the picker.
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_StoreListed1.Text = Replace(ParaFR.StoreID, "<Listed>", "%")
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")
        ' Cleared before Print, so an activation caused during the run (for example by RunSP's
        ' message box) does not start it again.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub
    ''' <summary>
    ''' Order matters: IniGrid must build the columns before HideAmtValue touches them, and
    ''' chkIsStore is checked first, so the store column and picker start visible.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        AP_PeriodDate1.DataLoad()
        ' These setup flags only hide the check boxes; their Checked state is left as it is.
        chkIsColor.Visible = JS_SetupAP.IsColor
        chkIsSize.Visible = JS_SetupAP.IsSize
        chkIsAbc.Visible = JS_SetupAP.IsAbc
        chkIsLocal.Visible = JS_SetupAP.IsLocal
        chkIsStore.Checked = True
        HideAmtValue()
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = False
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Limits the account picker to rows with IsParent=0 and iAccount of 0 or 5.
            .Listed.Except = "((IsParent=0) AND (iAccount IN (0,5)))"
            .Visible = chkIsAcct.Checked
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            .Visible = chkIsStore.Checked
        End With
        With AP_LocalList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
            .Visible = chkIsLocal.Checked
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        With AP_AbcList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIA"
            .Listed.FilterID = "CLIA"
            .Visible = chkIsAbc.Checked
        End With
        With AP_ColorList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            .Visible = chkIsColor.Checked
        End With
        With AP_SizeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = chkIsSize.Checked
        End With
        ' The toolbar handlers are attached at the end of load, after every picker is configured.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

#End Region

#Region "Control Event"
    ''' <summary>
    ''' Hiding a filter also clears its picker text, so Print sends an empty value for it rather
    ''' than an earlier choice.
    ''' </summary>
    Private Sub chkIsAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsAcct.CheckedChanged
        AP_AcctListed1.Visible = chkIsAcct.Checked
        dgbGrid.Columns("IvmAcctID").Visible = chkIsAcct.Checked
        If Not chkIsAcct.Checked Then AP_AcctListed1.Text = ""
    End Sub
    ''' <summary>
    ''' The store picker and column follow this box; being checked at load, it starts visible.
    ''' </summary>
    Private Sub chkIsStore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsStore.CheckedChanged
        AP_StoreListed1.Visible = chkIsStore.Checked
        dgbGrid.Columns("StoreID").Visible = chkIsStore.Checked
        If Not chkIsStore.Checked Then AP_StoreListed1.Text = ""
    End Sub
    Private Sub chkIsLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsLocal.CheckedChanged
        AP_LocalList1.Visible = chkIsLocal.Checked
        dgbGrid.Columns("LocalID").Visible = chkIsLocal.Checked
        If Not chkIsLocal.Checked Then AP_LocalList1.Text = ""
    End Sub
    Private Sub chkIsAbc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsAbc.CheckedChanged
        AP_AbcList1.Visible = chkIsAbc.Checked
        dgbGrid.Columns("AbcID").Visible = chkIsAbc.Checked
        If Not chkIsAbc.Checked Then AP_AbcList1.Text = ""
    End Sub
    Private Sub chkIsColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsColor.CheckedChanged
        AP_ColorList1.Visible = chkIsColor.Checked
        dgbGrid.Columns("ColorID").Visible = chkIsColor.Checked
        If Not chkIsColor.Checked Then AP_ColorList1.Text = ""
    End Sub
    Private Sub chkIsSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsSize.CheckedChanged
        AP_SizeList1.Visible = chkIsSize.Checked
        dgbGrid.Columns("SizeID").Visible = chkIsSize.Checked
        If Not chkIsSize.Checked Then AP_SizeList1.Text = ""
    End Sub
    ''' <summary>
    ''' Refuses a run with no real limit: item group "%", item "%" and store "%" or empty. For
    ''' example "%", "%", "" is denied, while store "S01" allows it. It marks the three pickers with
    ''' the alert message and sets the sender's Tag to "Deny".
    ''' </summary>
    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        JS_ErrorPro.Clear()
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso (AP_StoreListed1.Text.Equals("%") OrElse AP_StoreListed1.Text = "") Then
            Dim Msg As String = AP_ShowAlertPanel("ErrorPrt")
            Call AP_ItemGrpListed1.IsErrorValidate(Msg)
            Call AP_ItemListed1.IsErrorValidate(Msg)
            Call AP_StoreListed1.IsErrorValidate(Msg)
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
    ''' <summary>
    ''' Acts only on a double click on a data row; a negative RowHandle, such as a group row, is
    ''' ignored. TransID becomes the menu to open and DocumentID the entry shown in it.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim ctl As New JS_MenuAllow
            With ctl
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            Call AP_Menu.MenuMdi(ctl)
        End If
    End Sub
#End Region

End Class
