' Collects branch, store, item group, item and period filters, runs the IM_rpt19Virtual stored
' procedure and shows its result as a printed report, a grid or a pivot. ClickPrint, ClickGrid and
' ClickPivot call Print with 1, 2 or 3, and ClickBef runs ahead of them and can deny the action.
' Print fills ParaFR, RunSP reads its stored procedure parameters from ParaFR, and the report
' viewers receive ParaFR as well. Double-clicking a grid row reuses ParaFR with that row's ItemID
' to open an item card or ledger.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP

Public Class IM_rpt19Virtual
    ''' <summary>
    ''' Holds the latest stored procedure result. Print resets it before each run, and it is bound
    ''' to the grid only in grid mode.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Shared state between Print, RunSP, the viewers and the row double-click handler.
    ''' </summary>
    Public Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        ' Columns are generated automatically only when Layout gave the view no columns, so a
        ' stored layout keeps its own columns.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True

    End Sub

    ''' <summary>
    ''' iReturn 1 shows the printed report, 2 the grid and 3 the pivot. Any other value falls
    ''' through to the printed report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Each listed control must save its selection. The first failure stops Print before ParaFR
        ' is touched.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = optUM.ValueGrp
            ' For example, menu ID "M" and an optUM group value of 1 give "M.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' "%" is the same all-values marker that ClickBef checks for in the listed controls.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and it is passed on to the procedure as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected _
                        & AP_ItemListed1.TextSelected
        End With

        ' Reset before the call. If RunSP fails, it shows the error message and returns False, the
        ' grid keeps its old data source and no report is shown.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view for adjusting.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim PivotData As New FR.FR_clsPivot
                With PivotData
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP sends as
                    ' @OutputName. The pivot therefore reads whatever the procedure wrote under
                    ' that name.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp19Virtual2]"
                End With
                FR.FR_MenuFR.PivotShow(PivotData)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)

        End Select

    End Sub
    ''' <summary>
    ''' Returns True only if no exception is raised and ReturnDataTable gives a table. Only Date2 of
    ''' the period is sent, not Date1.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim iReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt19Virtual"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsPO", chkIsPO.Checked)
                .SqlParaAdd("@IsMF", chkIsMF.Checked)
                .SqlParaAdd("@IsME", chkIsME.Checked)
                ' Gives 1 when the first SO box is checked, 2 when only the second is, and 0 when
                ' neither is. The CheckedChanged handlers keep the two boxes from both being
                ' checked.
                .SqlParaAdd("@IsSO", IIf(chkIsSO1.Checked, 1, IIf(chkIsSO2.Checked, 2, 0)))
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            iReturn = Not DataDetail Is Nothing

        Catch ex As Exception
            ' The error is shown and swallowed here, and the False result makes Print stop.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return iReturn
    End Function
    '=============================================================================================
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = False
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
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

        'GenGrid
        IniGrid()

        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad, so today's date replaces whatever DataLoad put in Date1.
        AP_PeriodDate1.Date1 = Today

        ' When iSPC is above zero, optUM is forced on and locked, so double-clicks always open the
        ' card.
        If MenuAllow.iSPC > 0 Then
            optUM.IsChecked = True
            optUM.EnabledChk = False
        End If
        ' Under setup code "HNF", only the second SO box starts checked.
        If AP_Shared.SetupAD.CZID.Equals("HNF") Then
            chkIsPO.Checked = False
            chkIsSO1.Checked = False
            chkIsSO2.Checked = True
            chkIsME.Checked = False
            chkIsMF.Checked = False
        End If

        ' The handlers are attached only after the filters and grid are set up.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_ErrorPro.Clear()

        ' Denies the action only when all three are "%". For example, store "%" with a chosen item
        ' group still passes.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") _
            AndAlso AP_StoreListed1.Text.Equals("%") Then
            With AP.AP_ShowAlertPanel("ErrorPrt")
                AP_ItemGrpListed1.IsErrorValidate(.ToString)
                AP_ItemListed1.IsErrorValidate(.ToString)
                AP_StoreListed1.IsErrorValidate(.ToString)
            End With
            ' Marks the print bar action as denied through the sender's Tag.
            sender.Tag = "Deny"
        End If

    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub


    Private Sub chkIsSO1_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsSO1.CheckedChanged
        If chkIsSO1.Checked Then chkIsSO2.Checked = False
    End Sub

    Private Sub chkIsSO2_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsSO2.CheckedChanged
        If chkIsSO2.Checked Then chkIsSO1.Checked = False
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' More than one click counts as a double-click.
        If CType(e, DevExpress.Utils.DXMouseEventArgs).Clicks > 1 Then
            ' A negative handle is not a data row, so nothing opens for it.
            If Not CType(e, DevExpress.XtraGrid.Views.Grid.RowClickEventArgs).RowHandle < 0 Then
                ParaFR.iReturn = 2
                ' This overwrites ParaFR.ItemID, but Print reloads it from AP_ItemListed1 on the
                ' next run.
                ParaFR.ItemID = dgbGrid.GetRowCellValue(CType(e, DevExpress.XtraGrid.Views.Grid.RowClickEventArgs).RowHandle, "ItemID")
                ' optUM decides between the item card and the ledger for the clicked item.
                If optUM.IsChecked Then
                    IM_Print.IM_Card(ParaFR)
                Else
                    IM_Print.IM_Ledger(ParaFR)
                End If
            End If
        End If
    End Sub
End Class
