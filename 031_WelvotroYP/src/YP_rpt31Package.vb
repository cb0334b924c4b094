' Builds a filtered report from picker selections and a period date, then shows the result as a
' read-only grid, a pivot view or a printed report. Me_Load sets up the pickers and connects the
' print bar buttons. Each button calls Print with a mode number. Print validates every picker,
' fills ParaFR, refills DataRpt through RunSP and then dispatches on the mode. RunSP reads only
' ParaFR, so it depends on Print having filled it first.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Base

Public Class YP_rpt31Package
    ''' <summary>
    ''' Holds the last table returned by RunSP. Print replaces it with an empty table before each
    ''' run, and only grid mode binds it to a control.
    ''' </summary>
    Private Property DataRpt As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim b As JS_BandLayout = New JS_BandLayout
        With b
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' When the band layout created no columns, the grid builds them from the bound data.
            ' When it did create columns, those are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub
    ''' <summary>
    ''' iReturn picks the output: 2 is the grid, 3 is the pivot, and 1 or any other value is the
    ''' printed report. Print stops silently at the first picker whose DataSave returns False,
    ''' before ParaFR or the data are touched.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        If Not AP_DepartListed1.DataSave() Then Return
        If Not AP_CateListed1.DataSave() Then Return
        If Not AP_Model1.DataSave() Then Return
        If Not AP_ProdLine1.DataSave() Then Return
        If Not AP_MacListed1.DataSave() Then Return
        If Not AP_SOListed1.DataSave() Then Return
        If Not AP_ItemListed1.DataSave() Then Return
        ' Some ParaFR fields carry values their names don't suggest. RunSP sends ObjGrpID as the
        ' machine category, AccountID as the model, ItemGrpID as the production line, ObjectID as
        ' the machine and EntryID as the shift code.
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            .SOID = AP_SOListed1.Text
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' Only grid mode sets IsReturn to True, so print and pivot send @IsReturn as False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins the pickers' selected texts in validation order, with no separator added here.
            .OptionText = AP_DepartListed1.TextSelected _
                & AP_CateListed1.TextSelected _
                & AP_Model1.TextSelected _
                & AP_ProdLine1.TextSelected _
                & AP_MacListed1.TextSelected _
                & AP_SOListed1.TextSelected _
                & AP_ItemListed1.TextSelected
        End With
        DataRpt = New DataTable
        ' A failed run, either an exception or a Nothing table, leaves the current view unchanged.
        If Not RunSP() Then Return
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is hidden only when rows came back, so an empty result leaves
                ' the filters open for adjustment.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim c As FR_clsPivot = New FR_clsPivot
                With c
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name such as X_frmY gives the pivot file X_rptY. A name without
                    ' "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp31Package]"
                End With
                FR_MenuFR.PivotShow(c)

            Case Else
                FR_MenuFR.ReportShow(ParaFR)

        End Select

    End Sub
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Package"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            If (Not DataRpt Is Nothing) Then Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Each picker gets the session, the menu, a list and filter code, and an Except expression
    ''' that limits the entries it offers.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With
        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        AP_PeriodDate1.DataLoad()
        ' Runs after DataLoad, so today's date replaces whatever end date DataLoad set.
        AP_PeriodDate1.Date2 = Today
        IniGrid()
        ' The handlers are attached once per load, after the grid layout is ready, because Print
        ' may bind data to the grid.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Negative row handles are skipped, so only data cells are colored. QtyUM1 gets the same color
    ''' for both background colors, which gives a flat fill.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        Select Case e.Column.FieldName
            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub
End Class
