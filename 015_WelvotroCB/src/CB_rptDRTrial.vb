' Builds a filtered report of DR entries and shows it as a printed report, a banded grid or a
' pivot. Me_Load sets up the pickers and the grid layout, then links the print bar buttons to
' Print with modes 1, 2 and 3. Print checks the branch, object and entry pickers, fills ParaFR,
' runs the stored procedure through RunSP into DataDetail, and then sends the result to the chosen
' output. Once rows are in the grid, a double-click opens a row's document, and rows with money
' still owed past the required date are painted red.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class CB_rptDRTrial
    Inherits JS_Form

    ''' <summary>
    ''' Holds the rows from the last RunSP call, but only the grid mode (2) binds them for display.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and Me_Load; SessionID is only read in this class, never assigned.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Applies the saved layout for this menu ID; band setup depends on the columns that layout
    ''' creates.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim clsLayout As New JS_BandedLayout
        With clsLayout
            .GridID = MenuAllow.MenuID : .BandedGrid = dgbGrid : .Layout()
        End With

        With dgbGrid
            ' With no saved columns the grid builds its own columns from the first data source it
            ' gets.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look up columns by name, so they are skipped when no columns exist yet.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim band1 = New JS_HeaderBand() With {.Caption = "Tiền hạch toán", .VisibleIndex = 2}
        band1.Columns.Add(dgbGrid.Columns("BaseAmtDP"))
        band1.Columns.Add(dgbGrid.Columns("BaseAmtCP"))
        band1.Columns.Add(dgbGrid.Columns("BaseAmtRM"))

        Dim band2 = New JS_HeaderBand() With {.Caption = "Tiền ngoại tệ", .VisibleIndex = 3}
        band2.Columns.Add(dgbGrid.Columns("OrglID"))
        band2.Columns.Add(dgbGrid.Columns("OrglRate"))
        band2.Columns.Add(dgbGrid.Columns("OrglAmtDP"))
        band2.Columns.Add(dgbGrid.Columns("OrglAmtCP"))
        band2.Columns.Add(dgbGrid.Columns("OrglAmtRM"))

        Dim band3 = New JS_HeaderBand() With {.Caption = "Thông tin khác", .VisibleIndex = 4}
        band3.Columns.Add(dgbGrid.Columns("ObjectName1"))
        band3.Columns.Add(dgbGrid.Columns("CreatorID"))
        band3.Columns.Add(dgbGrid.Columns("CreatedDate"))

        ' The two existing bands keep the first positions, and the new bands follow at visible
        ' indexes 2 to 4.
        dgbGrid.BandFixed.Caption = "Đối tượng"
        dgbGrid.BandScroll.Caption = "Yêu cầu thu"

        dgbGrid.Bands.Add(band1)
        dgbGrid.Bands.Add(band2)
        dgbGrid.Bands.Add(band3)

        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Mode 2 fills the grid, mode 3 opens a pivot, and 1 or any other value opens the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        'Kiểm tra nhập liệu
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        If AP_DPListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID : .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectListed1.Text

            .EntryID = AP_DPListed1.Text
            ' IsReturn is True only in grid mode and is passed to the procedure as @IsReturn.
            .IsBranch = AP_Branch1.IsBranch : .IsReturn = _iReturn = 2 : .CanPrt = MenuAllow.IsPrt
            .iFilter = optDP.Value
            .iData = 1 : .iReport = 0 : .OptionText = AP_Branch1.TextSelected + AP_ObjectListed1.TextSelected + AP_DPListed1.TextSelected
        End With
        ' A new empty table is set before the run, so rows from an earlier run are not kept if
        ' RunSP fails.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail : dgbGrid.ExpandAllGroups() : dgbGrid.BestFitColumns() : tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back and stays open when there are
                ' none, so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID : .PivotTitle = Me.Text
                    ' Replace here is case-sensitive, so "CB_frmDRTrial" becomes "CB_rptDRTrial".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt") : .Date1 = ParaFR.Date1 : .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_CB_tmpDRTrial2]"
                End With
                FR.MenuFR.PivotShow(clsPivot)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True whenever a table comes back, even an empty one.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CB_rptDRTrial"
                ' Clearing first keeps parameters from an earlier command on JS_SVR out of this
                ' call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' EntryID goes to @PRID, and in the same way iFilter goes to @iPR below.
                .SqlParaAdd("@PRID", ParaFR.EntryID)

                .SqlParaAdd("@iPR", ParaFR.iFilter)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any exception is caught, shown to the user and leaves the result False, so Print
            ' stops without output.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' The handlers are added only here, so the print bar buttons do nothing until the form has
    ''' loaded.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "ADB" : .FilterID = "ADB"
        End With
        With AP_ObjectListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "CLO" : .FilterID = "CLO"
        End With
        With AP_DPListed1.Listed : .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
            .ListID = "PR" : .FilterID = "DR" : .Except = "(TransID='DR')"
        End With
        AP_PeriodDate1.DataLoad()

        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick

        ' RowHandle >= 0 limits this to data rows, so group rows do not open anything.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim clsMenu As New Libs.JS_MenuAllow()
            With clsMenu
                .MenuID = "DR"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(clsMenu)
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Under Option Compare Text, this match of column names ignores case.
        Select Case e.Column.Name
            Case "RequireDate", "BaseAmtRM" ' Quan tâm phạt quá hạn thanh toán
                Dim r = dgbGrid.GetDataRow(e.RowHandle)
                If r("BaseAmtRM") <= 0 Then Exit Sub
                ' DateDiff is negative only when RequireDate is before today, so a date of
                ' yesterday (-1) is colored and today (0) is not.
                If DateDiff(DateInterval.Day, Today, CDate(r("RequireDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato : e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

End Class
