' A report form that gathers filter choices from four list controls, a period picker and an option
' control into ParaFR, then runs the stored procedure OM_rptMaterialEnd. Print fills ParaFR, calls
' RunSP, which stores the returned rows in DataDetail, and then shows them one of three ways: 1
' for the printed report, 2 for the in-form grid, 3 for the pivot view. Me_Load must run first,
' since it configures the list controls, sets the dates, lays out the grid and links the print bar
' buttons to Print.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SS
Public Class OM_rptMaterialEnd

    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
    ' <summary>
    ' Khởi tạo lưới chính
    ' </summary>
    Private Sub IniGrid()

        dgcGrid.Dock = DockStyle.Fill

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated automatically only when the saved band layout produced none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' Each list control's DataSave must return True, otherwise Print stops before ParaFR,
        ' DataDetail or the display are changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is cleared, and the branch choice travels through IsBranch instead.
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = "%"
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for grid mode 2 and False for printing and pivot.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = AP_Option31.Value
            .iData = 1
            ' The selected texts of the four list controls are joined in this fixed order.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' A new empty table is set before each run, so an earlier run's rows are not carried over.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so it stays open on an
                ' empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A name without "_frm" passes through unchanged, e.g. "OM_rptMaterialEnd"
                    ' stays "OM_rptMaterialEnd".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_OM_tmpMaterialEnd2]"
                End With
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else
                ' Mode 1, and any value other than 2 or 3, opens the standard report with ParaFR.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "OM_rptMaterialEnd"
                ' Parameters are cleared first, so only the nine added below are sent with this
                ' call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only Date2 is sent to the procedure, while Date1 is used here only by the pivot.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)
                .SqlParaAdd("@iStore", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' ReturnDataTable giving Nothing counts as failure. Any exception in this block also
            ' leaves the result False; its message is shown and Print then exits without a report.
            If Not (DataDetail Is Nothing) Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ' <summary>
    ' Khi nạp màn hình
    ' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsLocked=0) AND (IsVendor=1))"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            .Listed.Except = "((IsLocked=0) AND (iStore IN(1,2)))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((iItem>0) AND (IsLocked=0))"
        End With
        '
        AP_PeriodDate1.DataLoad()
        ' Both dates default to the current date and are set after DataLoad.
        AP_PeriodDate1.Date1 = JS_CurrentDate
        AP_PeriodDate1.Date2 = JS_CurrentDate

        IniGrid()
        '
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

End Class
