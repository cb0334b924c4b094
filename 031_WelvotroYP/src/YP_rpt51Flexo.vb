' Runs a report for this menu and shows the result as a banded grid, a pivot view or a printed
' report. The print bar's three buttons call Print with mode 1, 2 or 3. Print fills ParaFR and
' calls RunSP, and it continues only when RunSP succeeds. Grid mode rebuilds the per-stage columns
' with DynCol before binding ListData, because those columns are read from a tempdb table named
' with JS_OutputName. A tab header button imports an Excel file, logs it through a second
' procedure and then reloads the grid.
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs

Public Class YP_rpt51Flexo
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Holds the table from the last successful RunSP. A new run replaces it, and only grid mode
    ''' binds it to the grid.
    ''' </summary>
    Private Property ListData As DataTable = New DataTable
    ''' <summary>
    ''' Shared by Print and RunSP. Print does not assign SessionID, Date1 or Date2, so these keep
    ''' whatever values the property already held.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

#Region "Form load"
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill

        Dim L = New JS_BandLayout With
           {.GridID = MenuAllow.MenuID, .BandGrid = dgbList}
        ' Applies the saved band layout for this menu to the grid. The helper is discarded
        ' straight after.
        L.Layout()
        L = Nothing

        ' ""=>   Gán Script=> Cột được gán
        With dgbList
            ' Turns on auto-populated columns only when the layout added none, so an empty layout
            ' still shows every column of the bound data.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub DynCol()
        ' Add các cột đọc động
        '----------------------
        Dim dtDynCol As DataTable
        ' Reads the distinct stages ordered by StageID, so the dynamic column groups follow stage
        ' order.
        Dim SQLString = "SELECT DISTINCT S.StageID, S.StageName1" + _
                        " FROM [tempdb]..[z" + JS_Common.JS_OutputName + "_YP_tmp51Flexo2] T" + _
                        " INNER JOIN CL_tblPMStage S ON S.StageID=T.StageID" + _
                        " ORDER BY StageID"

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = SQLString
            .SqlParaClear()
            dtDynCol = .ReturnDataTable()
        End With
        ' Sets the three sub-captions shown under each stage: planned, produced and remaining.
        Dim DynCap = {"Kế hoạch sx", "Đã sản xuất", "Còn lại"}

        Dim L = New JS_BandLayout With
         {.GridID = MenuAllow.MenuID, .BandGrid = dgbList}
        With L
            ' Adds one column group per stage row. CustomDrawCell treats the group's sub-columns
            ' ending in 1 and 2 as a planned/produced pair.
            .DynColAdd(dtDynCol, "StageID", "StageName1", UnboundColumnType.Decimal, "Q", True, 5, DynCap)
        End With
        dgbList.HideBand()
    End Sub
#End Region

#Region "Print"
    Private Sub Print(ByVal iReturn As Byte)
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' Is True only in grid mode, and RunSP passes it to the procedure as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With

        ' If the procedure fails or returns no table, nothing is shown in any mode.
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                DynCol()
                dgcList.DataSource = ListData
                dgbList.ExpandAllGroups()

            Case 3
                Dim F = New FR.FR_clsPivot
                With F
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Builds the pivot file name from the form name: a name like X_frmY becomes
                    ' X_rptY, and a name without _frm passes unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table without the trailing 2, which is a different table from the
                    ' one DynCol reads.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_YP_tmp51Flexo]"
                End With
                FR.FR_MenuFR.PivotShow(F)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user and reported as False, so Print stops when the
    ''' procedure fails.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt51Flexo"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                ListData = .ReturnDataTable()
                ' An empty table still counts as success. Only Nothing is treated as failure.
                If Not ListData Is Nothing Then RunSP = True
            End With
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    '------------------------------------

    Private Function TrackingExcel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spTracking_Excel"
            .SqlParaClear()
            ' Uses the first three characters of MenuID as TransID, the same prefix the tracking
            ' dialog receives.
            .SqlParaAdd("@TransID", JS_Funs.JS_Substring(MenuAllow.MenuID, 0, 3))
            .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' Returns the execution result of the procedure, which the Excel import uses to decide
            ' whether to reload the grid. There is no Try here, so exceptions go to the caller.
            Return .ExecNonTrans
        End With
    End Function
#End Region

#Region "Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        ' Sk dùng chung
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

    Private Sub dgbList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbList.RowCellClick
        ' Reacts only to double clicks on data rows. Group rows have negative handles and are
        ' skipped.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub

        Dim R As DataRow
        R = dgbList.GetDataRow(e.RowHandle)

        Dim F = New YP_frmTracking
        With F
            .Row = R
            .TransID = MenuAllow.MenuID.Substring(0, 3)
            .ShowDialog()
        End With
    End Sub

    Private Sub dgbList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate" 'Đến hạn giao hàng
                Dim R = dgbList.GetDataRow(e.RowHandle)
                If e.Column.Name.Equals("DevDate") Then
                    ' Marks delivery dates that have passed. For example, yesterday gives -1 and
                    ' turns the cell tomato, while today gives 0 and stays uncoloured.
                    If DateDiff(DateInterval.Day, Today, R.Item("DevDate")) < 0 Then
                        e.Appearance.BackColor = Color.Tomato
                        e.Appearance.BackColor2 = Color.Tomato
                    End If
                End If
            Case Else ' Đọc động
                If e.Column.Name.StartsWith("Dyn") Then
                    Dim R = dgbList.GetDataRow(e.RowHandle)
                    ' Drops the last character of the column name. For example, DynA3 becomes
                    ' DynA, so the cell is compared through DynA1 and DynA2. Every sub-column of
                    ' that stage is therefore coloured together.
                    Dim cCol = JS_Substring(e.Column.Name, 0, e.Column.Name.Length - 1)
                    ' Kế hoạch = 0 và thực hiện > 0
                    If R.Item(cCol + "1") = 0 AndAlso R.Item(cCol + "2") > 0 Then
                        e.Appearance.BackColor = Color.LightCoral
                        e.Appearance.BackColor2 = Color.LightCoral
                    End If
                End If
        End Select
    End Sub

    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        Dim sTag = e.Button.Tag
        If sTag = "Excel" Then
            Dim F = New AP_ImportExcel With {.Excel = "YP_Tracking.xlsx"}
            If F.ShowDialog = DialogResult.OK Then
                JS_Funs.JS_WaitFormShow()
                ' The grid reload and the success alert happen only when logging succeeds. The
                ' wait form closes in both cases.
                If TrackingExcel() Then
                    Print(2)
                    JS_Funs.JS_ShowAlert(Me, "Đã cập nhật tình trạng in thành công", "Thông báo . . .")
                End If
                JS_Funs.JS_WaitFormClose()
            End If
        End If
    End Sub
#End Region
End Class
