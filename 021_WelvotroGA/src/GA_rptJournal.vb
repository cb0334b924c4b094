' A report form for a general ledger journal. It gathers filter choices from the branch,
' transaction, period, data and layout pickers into ParaFR, then runs the GA_rptJournal stored
' procedure and shows the result in a banded grid, a pivot or a printed report. Print must fill
' ParaFR before RunSP runs, because RunSP reads every parameter from it. GridReport records which
' band layout is built, so Grid() rebuilds only when the layout option changes. A double-click on
' a grid row opens the source document of that row.
Imports Welvotro.Libs

Public Class GA_rptJournal
    ''' <summary>
    ''' ParaFR carries the parameters from Print to RunSP and then to the report or pivot display.
    ''' Its SessionID is also handed to both list pickers in Load.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' DataList holds the table from the last successful RunSP call. The grid binds to it only when
    ''' Print is called with 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' GridReport is the option value whose band layout is built. 0 means no layout is built yet.
    ''' </summary>
    Private GridReport As Integer = 0

    Private Sub Grid()
        ' Grid() rebuilds the bands only when the option differs from GridReport. Load resets
        ' it to 0, so the first call always builds.
        If GridReport = AP_Option21.Value Then Exit Sub
        ' The option is recorded before any work, so a second call with the same option exits at
        ' the check above.
        GridReport = AP_Option21.Value
        ParaFR.iReport = AP_Option21.Value
        dgcGrid.Dock = DockStyle.Fill
        ' The saved layout is keyed per option by joining the menu ID and the report number. For
        ' example, option 2 on menu "GA05" uses "GA052".
        Dim Layout As New JS_BandedLayout With {.GridID = MenuAllow.MenuID & ParaFR.iReport.ToString, .BandedGrid = dgbGrid}
        Layout.Layout()

        ' Option 2 pairs each debit column with its credit column under one band per dimension.
        ' Any other value gets the amount and currency layout. The bands take columns by name, so
        ' a saved layout with no columns gets none.
        If dgbGrid.Columns.Count <= 0 Then
        ElseIf ParaFR.iReport = 2 Then
            ' Six bands group the debit and credit columns for account, project, job, cost item
            ' and object. A sixth band holds the creator and creation date.
            Dim Band01 As New JS_HeaderBand : Dim Band02 As New JS_HeaderBand
            Dim Band03 As New JS_HeaderBand : Dim Band04 As New JS_HeaderBand
            Dim Band05 As New JS_HeaderBand : Dim Band06 As New JS_HeaderBand
            With Band01
                .Caption = "Tài khoản"
                .VisibleIndex = 2
                .Columns.Add(dgbGrid.Columns("DebAcctID"))
                .Columns.Add(dgbGrid.Columns("CrdAcctID"))
            End With

            With Band02
                .Caption = "Dự án"
                .VisibleIndex = 3
                .Columns.Add(dgbGrid.Columns("DebProjID"))
                .Columns.Add(dgbGrid.Columns("CrdProjID"))
            End With

            With Band03
                .Caption = "TTCP"
                .VisibleIndex = 4
                .Columns.Add(dgbGrid.Columns("DebJobID"))
                .Columns.Add(dgbGrid.Columns("CrdJobID"))
            End With

            With Band04
                .Caption = "Mục phí"
                .VisibleIndex = 5
                .Columns.Add(dgbGrid.Columns("DebCostID"))
                .Columns.Add(dgbGrid.Columns("CrdCostID"))
            End With

            With Band05
                .Caption = "Đối tượng"
                .VisibleIndex = 6
                .Columns.Add(dgbGrid.Columns("DebObjID"))
                .Columns.Add(dgbGrid.Columns("CrdObjID"))
            End With

            With Band06
                .Caption = "Thông tin khác"
                .VisibleIndex = 7
                .Columns.Add(dgbGrid.Columns("CreatorID"))
                .Columns.Add(dgbGrid.Columns("CreatedDate"))
            End With

            ' The fixed and scroll bands are captioned here, and the new bands follow them in
            ' VisibleIndex order starting at 2.
            dgbGrid.BandFixed.Caption = "Chứng từ"
            dgbGrid.BandScroll.Caption = "Nội dung"
            dgbGrid.Bands.Add(Band01)
            dgbGrid.Bands.Add(Band02)
            dgbGrid.Bands.Add(Band03)
            dgbGrid.Bands.Add(Band04)
            dgbGrid.Bands.Add(Band05)
            dgbGrid.Bands.Add(Band06)

            'Autowidth column
            dgbGrid.BestFitColumns()
        Else
            ' Four bands hold the base amounts, the foreign currency fields, the detail posting
            ' fields and the creator information.
            Dim Band17 As New JS_HeaderBand : Dim Band18 As New JS_HeaderBand
            Dim Band19 As New JS_HeaderBand : Dim Band20 As New JS_HeaderBand
            With Band17
                .Caption = "Tiền hạch toán"
                .VisibleIndex = 2
                .Columns.Add(dgbGrid.Columns("BaseDeb"))
                .Columns.Add(dgbGrid.Columns("BaseCrd"))
            End With
            'Tiền ngoại tệ
            With Band18
                .Caption = "Tiền ngoại tệ"
                .VisibleIndex = 3
                .Columns.Add(dgbGrid.Columns("OrglID"))
                .Columns.Add(dgbGrid.Columns("OrglRate"))
                .Columns.Add(dgbGrid.Columns("OrglDeb"))
                .Columns.Add(dgbGrid.Columns("OrglCrd"))
            End With

            With Band19
                .Caption = "Hạch toán chi tiết"
                .VisibleIndex = 4
                .Columns.Add(dgbGrid.Columns("ProjID"))
                .Columns.Add(dgbGrid.Columns("JobID"))
                .Columns.Add(dgbGrid.Columns("CostID"))
                .Columns.Add(dgbGrid.Columns("DebtObjID"))
                .Columns.Add(dgbGrid.Columns("ObjectName1"))
                .Columns.Add(dgbGrid.Columns("Remark1"))
            End With

            With Band20
                .Caption = "Thông tin khác"
                .VisibleIndex = 5
                .Columns.Add(dgbGrid.Columns("CreatorID"))
                .Columns.Add(dgbGrid.Columns("CreatedDate"))
            End With

            dgbGrid.BandFixed.Caption = "Chứng từ"
            dgbGrid.BandScroll.Caption = "Nội dung"
            dgbGrid.Bands.Add(Band17)
            dgbGrid.Bands.Add(Band18)
            dgbGrid.Bands.Add(Band19)
            dgbGrid.Bands.Add(Band20)

            'Autowidth column
            dgbGrid.BestFitColumns()
        End If
        With dgbGrid
            ' AutoPopulateColumns is True only when the layout brought no columns. The grid then
            ' creates its columns from DataList when it is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' _iReturn selects the output. 2 shows the grid, 3 shows the pivot, and any other value, such
    ''' as the 1 sent by the print button, shows the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Both pickers must pass their DataSave check. If either fails, no parameters are filled
        ' and the procedure does not run.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_TransListed.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            ' ReportID is the menu ID, a dot and the option. Option 1 gives "<MenuID>.1".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value.ToString
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid output, and it goes to the procedure as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = AP_Option21.Value
            .OptionText = AP_Branch1.TextSelected & AP_TransListed.TextSelected
        End With

        ' RunSP reads ParaFR, so it has to run after the block above. A False result stops here,
        ' and the current display is left unchanged.
        If RunSP = False Then Exit Sub

        Select Case _iReturn
            Case 2 '---Grid
                dgcGrid.DataSource = DataList
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows present the filter panel auto-hides. With an empty result it stays
                ' visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 '---Pivot
                ' The pivot queries a table whose name is built from JS_OutputName. That is the
                ' same value RunSP sends as @OutputName.
                Dim PivotClass As New FR.FR_clsPivot With {.MenuID = MenuAllow.MenuID,
                                                           .PivotTitle = Me.Text,
                                                           .PivotFile = Me.Name,
                                                           .Date1 = _ParaFR.Date1,
                                                           .Date2 = _ParaFR.Date2,
                                                           .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_GA_tmpJournal2]"}
                FR.MenuFR.PivotShow(PivotClass)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception, or a Nothing table, leaves the result False, and Print then stops. An
    ''' exception also shows its message.
    ''' </summary>
    Function RunSP() As Boolean
        ' The result starts False and becomes True only after a table is returned.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptJournal"
                ' Clearing first keeps parameters from an earlier call on the shared JS_SVR object
                ' out of this one.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                ' If ReturnDataTable throws, this assignment does not happen and DataList keeps
                ' the table from the previous run.
                DataList = .ReturnDataTable
            End With
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The branch picker takes its items and its filter from list "ADB", scoped to this session
        ' and menu.
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"   'Listed from IP_Listed
            .Listed.FilterID = "ADB" 'Filter from SM_Listed
        End With

        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"   'Listed from IP_Listed
            .Listed.FilterID = "ADT" 'Filter from SM_Listed
            ' The transaction picker uses list "ADT" and passes "(IsJournal=1)" as its Except
            ' expression.
            .Listed.Except = "(IsJournal=1)"
        End With

        ' The period picker is loaded here, before any Print reads Date1, Date2 and the period IDs
        ' from it.
        AP_PeriodDate1.DataLoad()

        ' Resetting GridReport forces Grid() to build the bands on the first call.
        ParaFR.iReport = 0
        GridReport = 0
        Grid()
    End Sub

    ''' <summary>
    ''' Grid() runs before Print(2) so that the band layout matches the selected option before the
    ''' data is bound.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Grid()
        Print(2)
    End Sub

    ''' <summary>
    ''' Pivot and print outputs leave the grid layout and its binding as they are.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click acts. Negative row handles, such as group rows, are skipped.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ' The row's TransID becomes the menu to open and its DocumentID becomes the entry
                ' to open. AP_Menu.MenuMdi then opens that document.
                Dim MenuClass As New JS_MenuAllow With {.MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID"),
                                                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")}
                AP_Menu.MenuMdi(MenuClass)
            End If
        End If
    End Sub
End Class
