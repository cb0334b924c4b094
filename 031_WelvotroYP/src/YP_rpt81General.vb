' A report form that takes a date period and a department, runs the YP_rpt81General stored
' procedure, and then shows the result as a printed report, a banded grid or a pivot, depending on
' which print-bar button was pressed. Each button calls Print with a mode code. Print fills ParaFR
' and calls RunSP, which stores the returned table in ListData. The grid and pivot paths go on
' only when RunSP reports success. Grid cells are then coloured by comparing each value with the
' row's NormVal.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class YP_rpt81General
    ''' <summary>
    ''' Holds the last table returned by RunSP; grid mode binds to it directly.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Shared by RunSP, the department list and the report viewer. SessionID is never assigned in
    ''' this class, so its existing value feeds both the department list and the stored procedure.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        With dgcList
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "AvgVal"
        End With

        '-- Cot
        Dim [myClass] As New JS_BandLayout
        With [myClass]
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With

        With dgbList
            '--Autocolumn
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(.Columns.Count <= 0, True, False))
            '--Read only
            .OptionsBehavior.ReadOnly = True
        End With

        AP_PeriodDate1.DataLoad()
    End Sub

    Private Sub DateCol()
        Dim [myClass] As New JS_BandLayout
        With [myClass]
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
        End With

        With AP_PeriodDate1
            ' Rebuilt on every grid run, so the unbound decimal columns follow the period chosen
            ' at that moment.
            [myClass].DateColAdd(.Date1, .Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q")
        End With

        dgbList.HideBand()
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' When the department control's DataSave returns False, nothing is queried or shown.
        If AP_Depart1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .DepartID = AP_Depart1.Text
            ' Only grid mode (2) sends IsReturn as True; print and pivot send False.
            .IsReturn = CBool(IIf(iReturn = 2, True, False))
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With

        ' Any exception inside RunSP is shown to the user and turns into False.
        If Not RunSP() Then Exit Sub

        ' 1 prints and 3 opens a pivot; any other code, such as 1, falls to the report viewer.
        Select Case iReturn
            Case 2
                DateCol()
                dgcList.DataSource = ListData
                dgbList.ExpandAllGroups()
                tabGrid.SelectedTabPage = page1
                ' The panel auto-hides only when rows came back, so an empty result leaves it
                ' open.
                If dgbList.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim [myClass] As New FR_clsPivot
                With [myClass]
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value passed as @OutputName, rather than ListData.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp81General2]"
                End With

                FR_MenuFR.PivotShow([myClass])
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub


    Public Function RunSP() As Boolean
        RunSP = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt81General"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                ListData = .ReturnDataTable
                ' An empty but non-Nothing table still counts as success.
                If Not ListData Is Nothing Then RunSP = True
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-- Grid
        IniGrid()

        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            ' Only departments with IsLocked=0 are offered.
            .Listed.Except = "(IsLocked=0)"
        End With

        '-- Các Para
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub

    Private Sub dgbList_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        ' Skips calls without a column and rows with negative handles, such as group rows.
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            ' Key and norm columns keep default drawing.
            Case "DepartID", "RowName", "NormVal"
                Exit Sub
            Case Else

        End Select


        With dgbList
            Dim oRow As DataRow = .GetDataRow(e.RowHandle)
            ' A zero value draws normally. With NormVal 10, a cell of 12 turns dark green with the
            ' Up image, and 8 turns tomato with Down1. A cell equal to 10 gets no change.
            If oRow(e.Column.Name) = 0 Then
                e.DefaultDraw()
            Else
                If oRow("NormVal") < oRow(e.Column.Name) Then
                    e.Appearance.ForeColor = Color.DarkGreen
                    e.Cache.DrawImage(My.Resources.Up, e.Bounds.Location)
                ElseIf oRow("NormVal") > oRow(e.Column.Name) Then
                    e.Appearance.ForeColor = Color.Tomato
                    e.Cache.DrawImage(My.Resources.Down1, e.Bounds.Location)
                End If
            End If
        End With
    End Sub
End Class
