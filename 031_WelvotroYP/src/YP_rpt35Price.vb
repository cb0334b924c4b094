' Builds a filtered price report and shows it as a printed report, an in-form grid or a pivot. On
' load, the form sets up the six filter selectors, the period and the grid, then attaches the
' print bar's three click events. Each click calls Print with a mode number. Print checks every
' selector, fills ParaFR, and calls RunSP, which runs the stored procedure and stores its rows in
' DataRpt. Print then routes the result to the chosen view.
Imports Welvotro.Libs

Public Class YP_rpt35Price
    Inherits JS_Form
    ''' <summary>
    ''' Fills the tab with the grid and applies the saved band layout stored under "YP35".
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        With (New Libs.JS_BandLayout)
            .GridID = "YP35"
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-created only when the layout defined none; otherwise the layout's
            ' columns are kept as bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#Region "Bien"
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Shared by Me_Load, which hands its SessionID to each selector, and by Print and RunSP.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region "Print"
    ''' <summary>
    ''' iReturn is 1 for the report, 2 for the grid and 3 for the pivot; any other value also ends
    ''' in ReportShow.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The selectors are checked in this order; the first DataSave that fails ends Print before
        ' any query runs.
        If Not AP_Depart1.DataSave Then Exit Sub
        If Not AP_Model1.DataSave Then Exit Sub
        If Not AP_ProdLine1.DataSave Then Exit Sub
        If Not AP_Machine1.DataSave Then Exit Sub
        If Not AP_Series1.DataSave Then Exit Sub
        If Not AP_Product1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .DepartID = AP_Depart1.Text
            .ObjGrpID = AP_Model1.Text
            .StoreID = AP_ProdLine1.Text
            .StaffID = AP_Machine1.Text
            .ItemGrpID = AP_Series1.Text
            .ItemID = AP_Product1.Text
            ' Only grid mode sets this True, and RunSP forwards it as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Depart1.TextSelected + AP_Model1.TextSelected + AP_ProdLine1.TextSelected + AP_Machine1.TextSelected + AP_Series1.TextSelected + AP_Product1.TextSelected
        End With

        ' Reset first, so a call that throws in RunSP leaves an empty table rather than the
        ' previous result.
        DataRpt = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so it stays open after an
                ' empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'Pivot
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "YP_frm35Price" gives "YP_rpt35Price"; a name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "ABC" this reads [zABC_YP_tmp35Price], the table name
                    ' built from the @OutputName that RunSP passed just before.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp35Price]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure ran without error and returned a table; any exception
    ''' is shown in a message box and yields False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim IsOK As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt35Price"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only the period's end date is sent; Date1 reaches just the report and pivot
                ' through ParaFR.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' The ParaFR fields are reused: ObjGrpID carries the model, StoreID the production
                ' line, StaffID the machine and ItemGrpID the series.
                .SqlParaAdd("@ModelID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ProdLineID", ParaFR.StoreID)
                .SqlParaAdd("@MachineID", ParaFR.StaffID)
                .SqlParaAdd("@SeriesID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' A MenuID shorter than three characters throws here. The Catch shows the error,
                ' RunSP returns False and Print exits.
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable
            End With
            If Not DataRpt Is Nothing Then IsOK = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        Return IsOK
    End Function
#End Region
#Region "MyBase"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each selector gets the session, menu, list and filter IDs, and an Except condition that
        ' narrows its rows, here none.
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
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
        With AP_Machine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_Series1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLID"
            .Listed.FilterID = "CLID"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_Product1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            ' Products are limited to unlocked rows whose iItem is 0, 7, 8 or 9.
            .Listed.Except = "(IsLocked=0) AND (iItem IN (0,7,8,9))"
        End With
        AP_PeriodDate1.DataLoad()
        IniGrid()

        ' Handlers are attached last, after the period and grid are ready, so no click reaches
        ' Print before setup.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region
End Class
