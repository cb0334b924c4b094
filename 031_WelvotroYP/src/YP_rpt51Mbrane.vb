' Runs the YP_rpt51Mbrane stored procedure and shows its rows as a printed report, a banded grid
' or a pivot, depending on which print-bar button was clicked. Print fills ParaFR, calls RunSP to
' load ListData, then branches by mode. Grid mode also reads distinct stages from a tempdb table
' named with JS_OutputName, the same value RunSP passes, and adds one column set per stage.
' Double-clicking a row opens a tracking dialog, and the Excel header button imports a tracking
' file and reloads the grid.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.SVR

Public Class YP_rpt51Mbrane
    '--- Fields
    '--- Properties
    Private Property ListData As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    '--- Functions - Subs
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With
        With dgbList
            ' Auto-population is on only when the restored layout left the view with no columns,
            ' so a saved layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub DynCol()
        Dim nData As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DISTINCT S.StageID, S.StageName1" &
                       " FROM [tempdb]..[z" & JS_OutputName & "_YP_tmp51Mbrane2] T" &
                       " INNER JOIN CL_tblPMStage S ON S.StageID=T.StageID" &
                       " ORDER BY StageID"
            .SqlParaClear()
            nData = .ReturnDataTable()
        End With
        ' Each distinct stage gets columns under these three group captions.
        Dim ArrGrp() As String = {"Kế hoạch sx", "Đã sản xuất", "Còn lại"}
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .DynColAdd(nData, "StageID", "StageName1", DevExpress.Data.UnboundColumnType.Decimal, "Q", True, 5, ArrGrp)
        End With
        dgbList.HideBand()
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' IsReturn is True only in grid mode and is passed to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With
        ' RunSP shows the error and returns False, so a failed query leaves the current grid
        ' and pivot untouched.
        If Not RunSP() Then Return

        ' Mode 1 is print, 2 is grid and 3 is pivot; any other value also falls to ReportShow.
        Select Case iReturn
            Case 2
                DynCol()
                dgcList.DataSource = ListData
                dgbList.ExpandAllGroups()
            Case 3
                Dim nPara = New FR_clsPivot
                With nPara
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form's Name with "_frm" replaced by
                    ' "_rpt", so a name "YP_frm51" gives "YP_rpt51".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp51Mbrane]"
                End With
                PivotShow(nPara)
            Case Else
                ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        ' Stays False when the call throws or returns Nothing, which makes Print stop before
        ' touching the grid.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt51Mbrane"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ListData = .ReturnDataTable
                If ListData IsNot Nothing Then RunSP = True
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Function TrackingExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spTracking_Excel"
            .SqlParaClear()
            ' TransID is the first three characters of MenuID, the same value the tracking dialog
            ' receives on double-click.
            .SqlParaAdd("@TransID", JS_Substring(MenuAllow.MenuID, 0, 3))
            .SqlParaAdd("@LoginID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    '--- Events 
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        IniGrid()
        ' The three print-bar buttons map to Print modes 1, 2 and 3.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbList.RowCellClick
        ' Only a double (or more) click on a data row with a column opens the tracking dialog.
        If Not e.Clicks > 1 Then Return
        If e.RowHandle < 0 Then Return
        If e.Column Is Nothing Then Return

        Dim dr As DataRow = dgbList.GetDataRow(e.RowHandle)

        With New YP_frmTracking
            .Row = dr
            .TransID = MenuAllow.MenuID.Substring(0, 3)
            .ShowDialog()
        End With
    End Sub

    Private Sub dgbList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return

        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbList.GetDataRow(e.RowHandle)
                If e.Column.Name.Equals("DevDate") Then
                    ' DateDiff is negative when DevDate is before today, so a date one day past
                    ' gives -1 and the cell turns tomato.
                    If DateDiff(DateInterval.Day, Today(), CDate(dr("DevDate"))) < 0 Then
                        e.Appearance.BackColor = Color.Tomato
                        e.Appearance.BackColor2 = Color.Tomato
                    End If
                End If
            Case Else
                If e.Column.Name.StartsWith("Dyn") Then
                    Dim dr As DataRow = dgbList.GetDataRow(e.RowHandle)
                    ' Dropping the last character gives the group base, so for a column "DynX3"
                    ' the base "DynX" is checked through "DynX1" and "DynX2". Every column of that
                    ' group is colored when the first is zero and the second is positive.
                    Dim MaPhanBo = JS_Substring(e.Column.Name, 0, e.Column.Name.Length - 1)
                    If dr(MaPhanBo + "1") = 0 AndAlso dr(MaPhanBo + "2") > 0 Then
                        e.Appearance.BackColor = Color.LightCoral
                        e.Appearance.BackColor2 = Color.LightCoral
                    End If
                End If
        End Select
    End Sub

    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Only a button tagged "Excel" is handled; other tags do nothing.
        Select Case e.Button.Tag
            Case "Excel"
                With New AP_ImportExcel With {.Excel = "YP_Tracking.xlsx"}
                    If .ShowDialog() = DialogResult.OK Then
                        JS_WaitFormShow()
                        ' The grid is reloaded and the alert shown only when the import procedure
                        ' succeeds; the wait form is closed in either case.
                        If TrackingExcel() Then
                            Print(2)
                            JS_ShowAlert(Me, "Đã cập nhật tình trạng in thành công", "Thông báo . . .")
                        End If
                        JS_WaitFormClose()
                    End If
                End With
        End Select
    End Sub
End Class
