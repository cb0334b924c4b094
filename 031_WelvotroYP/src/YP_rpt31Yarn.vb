' Builds a yarn report: it collects filter choices from six list pickers, a period date and a
' shift option, runs the YP_rpt31Yarn stored procedure with them, and shows the result as a grid,
' a pivot or a printed report. Me_Load must run first, because it sets up each picker's list
' source and connects the print-bar buttons. All three buttons go through Print, which checks the
' pickers, fills ParaFR, calls RunSP to refill DataRpt and then branches on the mode number.
' ParaFR carries the selections shared by Print, RunSP and the report viewer.
Imports Welvotro.Libs
Public Class YP_rpt31Yarn
    Inherits JS_Form

#Region " Variables Declaration "

#End Region
#Region " Properties "
    ''' <summary>
    ''' Holds the last stored-procedure result; Print replaces it before each run, and only grid
    ''' mode binds it.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Print never assigns SessionID, so Me_Load and RunSP use whatever value ParaFR already holds.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region " Form's Events "
    ''' <summary>
    ''' Applies the saved band layout keyed by the menu ID; columns are created from the data only
    ''' when that layout produced none, so a saved layout is kept.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oBand As New Libs.JS_BandLayout
        With oBand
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
    ''' iReturn picks the output: 2 shows the grid, 3 opens a pivot, and any other value (1 from
    ''' ClickPrint) shows the report. If any picker's DataSave returns False, the run stops before
    ''' parameters are set or the database is called.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not AP_DepartListed1.DataSave Then Exit Sub
        If Not AP_CateListed1.DataSave Then Exit Sub
        If Not AP_Model1.DataSave Then Exit Sub
        If Not AP_ProdLine1.DataSave Then Exit Sub
        If Not AP_MacListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' Only Date2 reaches the stored procedure, as @WorkDate; Date1 is used only by the
            ' report and the pivot.
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' True only in grid mode; RunSP passes it on as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins each picker's selected text in a fixed order to describe the filters in use.
            .OptionText = AP_DepartListed1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected + AP_ProdLine1.TextSelected + AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected
        End With
        DataRpt = New DataTable
        ' If RunSP fails, nothing is shown.
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' The filter panel auto-hides only when rows came back, so it stays open for
                    ' an empty result.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3 'Pivot
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Replaces "_frm" with "_rpt" in the form name, matching case; a name without
                    ' "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt", 1, -1, CompareMethod.Binary)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries the table named from JS_OutputName, the same value RunSP
                    ' passes as @OutputName, rather than DataRpt; for example, an output name "A"
                    ' gives [zA_YP_tmp31Yarn].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp31Yarn]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)
            Case Else   'Report
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
#Region " Command Database"
    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table that is not Nothing; an exception is
    ''' shown in a message box and the result stays False. Parameters are cleared first so none left
    ''' on the shared JS_SVR are sent.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Yarn"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region " Control's Events"

    ''' <summary>
    ''' Each picker gets the session, menu, a list code and a filter on its choices; for example,
    ''' machines are limited to unlocked ones with IsCap=1, and items to iItem 7 or 8.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_DepartListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADD"
            .FilterID = "ADD"
            .Except = "(IsLocked=0)"
        End With
        With AP_CateListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "EMC"
            .FilterID = "EMC"
            .Except = "(IsLocked=0)"
        End With

        With AP_Model1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "EML"
            .FilterID = "EML"
            .Except = "(M.IsLocked=0)"
        End With

        With AP_ProdLine1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "EMG"
            .FilterID = "EMG"
            .Except = "(IsLocked=0)"
        End With

        With AP_MacListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "EEL"
            .FilterID = "EEL"
            .Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
            .Except = "(iItem IN (7,8))"
        End With

        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad, so the end date starts at today whatever DataLoad loaded.
        AP_PeriodDate1.Date2 = Today
        Call IniGrid()
        ' Each button calls Print with its own mode number.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub

#End Region
#Region " Control's Events"

    ''' <summary>
    ''' Tints QtyUM1 cells in data rows only; negative row handles, such as group rows, are skipped.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        Dim RowHandle As Integer = e.RowHandle
        If RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub

#End Region


End Class
