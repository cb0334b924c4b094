' Runs the MM_rptMPallocatedO stored procedure with filters gathered from the picker controls and
' shows the result in one of three ways: a banded grid, a pivot over a server output table, or the
' report viewer. Load configures each picker's list and then builds the grid bands. Print copies
' the picker values into ParaFR and calls RunSP, which reads ParaFR. Activated can replay a stored
' request once. Double-clicking a row opens the related entry. Option Compare Text makes the
' Visual Basic string comparisons in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class MM_rptMPallocatedO

    ''' <summary>
    ''' Holds the table from the most recent RunSP call and is bound to the grid only in grid mode.
    ''' </summary>
    Private Property DataList As New DataTable

    ''' <summary>
    ''' The shared parameter set: Print fills it, then RunSP, the pivot set-up and the report viewer
    ''' read it. Activated also reads it to replay a drill-down request.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim BandedLayout As New JS_BandedLayout
        With BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data only when the layout loaded above defined none,
            ' so a saved layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(dgbGrid.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With

        Dim tomp As New JS_HeaderBand
        With tomp
            .Caption = "Đơn/Lệnh GC/SX"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("TransID"))
            .Columns.Add(dgbGrid.Columns("MOID"))
            .Columns.Add(dgbGrid.Columns("ObjectID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        Dim um1 As New JS_HeaderBand
        With um1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
        End With

        Dim um2 As New JS_HeaderBand
        With um2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With


        Dim item As New JS_HeaderBand
        With item
            .Caption = "Sản phẩm lập kế hoạch"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
            .Columns.Add(dgbGrid.Columns("SOID"))
        End With

        ' The fixed and scroll bands keep the columns not moved into the four header bands, which
        ' are placed at visible positions 2 to 5.
        dgbGrid.BandFixed.Caption = "KHTK"
        dgbGrid.BandScroll.Caption = "Mặt hàng"

        dgbGrid.Bands.Add(tomp)
        dgbGrid.Bands.Add(um1)
        dgbGrid.Bands.Add(um2)
        dgbGrid.Bands.Add(item)

        dgbGrid.BestFitColumns()
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must accept its input before anything runs. The first that fails stops the
        ' print, and the pickers after it are not checked.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_ItemRoot1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' The branch filter goes through IsBranch; BranchID is sent empty.
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MOID = AP_MPListed1.Text
            .CreatorID = AP_Creator1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemID = AP_ItemListed1.Text
            .IsChecked = optMP.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is true only for grid mode 2, so print mode 1 and pivot mode 3 send false
            ' to the procedure.
            .IsReturn = CBool(IIf(_iReturn = 2, True, False))
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMP.Value
            .OptionText = AP_Branch1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected & AP_ItemRoot1.TextSelected &
                          AP_ItemListed1.TextSelected & AP_Creator1.TextSelected
        End With

        ' A new empty table replaces the old one, so a failed run leaves no stale rows in
        ' DataList.
        DataList = New DataTable
        If Not RunSP() Then Exit Sub

        ' Mode 1 and any value other than 2 or 3 fall to Case Else and open the report viewer.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataList
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel hides itself once rows arrive and stays open when the result is
                ' empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP passes as @OutputName. It depends on the procedure call made
                    ' just before this point.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMPallocatedO2]"
                End With
                FR.MenuFR.PivotShow(pivot)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Function RunSP() As Boolean
        Dim bolRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMPallocatedO"
                ' JS_SVR is used through a shared object, so parameters left from an earlier call
                ' are cleared before the new ones are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MOID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMP", ParaFR.iFilter)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataList = .ReturnDataTable
            End With
            If Not DataList Is Nothing Then bolRunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bolRunSP
    End Function

    ''' <summary>
    ''' Activated fires on every activation, so the IsThrilldown guard limits the replay to a
    ''' request that has not yet run.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not ParaFR.IsThrilldown Then Exit Sub

        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' The "<Listed>" marker is swapped for "%". For example, a stored SOID of "<Listed>" fills
        ' the picker with "%".
        AP_SOListed1.Text = Replace(ParaFR.SOID, "<Listed>", "%")
        AP_MPListed1.Text = Replace(ParaFR.MOID, "<Listed>", "%")

        optMP.Value = CByte(ParaFR.iFilter)
        optMP.IsChecked = ParaFR.IsChecked

        ' The flag is cleared before Print runs, so a failed replay is not retried on the next
        ' activation.
        ParaFR.IsThrilldown = False

        ' The stored iReturn picks the display mode; for example, 2 fills the grid.
        Print(CByte(ParaFR.iReturn))
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(iSOType>0)"
        End With

        With AP_MPListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MP"
            .FilterID = "MP"
            .Except = ""
        End With

        With AP_Creator1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADU"
            .FilterID = "ADU"
        End With

        With AP_ItemRoot1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIR"
            .FilterID = "CLI"
            .Except = "(iItem IN (7,8))"    'Thành phẩm, dich vụ
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
            .Except = "(iItem NOT IN (0,3,4,5))"    ' Vật tư, hàng hóa, nguyên phụ liệu, Thiết bị
        End With

        With AP_Creator1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADU"
            .FilterID = "ADU"
        End With

        ' Grid runs last, after the pickers and period control are set up.
        AP_PeriodDate1.DataLoad()
        Grid()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    ''' <summary>
    ''' Needs a double click on a data row; group rows have negative handles and are ignored. A
    ''' click in the SOID column opens the SO entry. Any other column opens the MP entry for the
    ''' row's MPID value.
    ''' </summary>
    Private Sub dgvGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim menu As New JS_MenuAllow
            With menu
                If e.Column.FieldName.Equals("SOID") Then
                    .MenuID = "SO"
                    .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "SOID"))
                Else
                    .MenuID = "MP"
                    .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "MPID"))
                End If
            End With
            AP.AP_Menu.MenuMdi(menu)
        End If
    End Sub

    ''' <summary>
    ''' Only the DevDate1 and DevDate2 columns are checked, matched by column Name. Rows with
    ''' ProcPer of 99 or more are never colored.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate1", "DevDate2"
                Dim row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If row("ProcPer") >= 99 Then Exit Sub

                ' Both dates are tested for either cell, so one overdue date colors both date
                ' cells in the row. A date one day before today gives a DateDiff of -1 and is
                ' colored; a date equal to today gives 0 and is not.
                If DateDiff(DateInterval.Day, Today, CDate(row("DevDate1"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
                If DateDiff(DateInterval.Day, Today, CDate(row("DevDate2"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
