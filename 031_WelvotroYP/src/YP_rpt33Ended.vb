' Runs a filtered report and shows its result in one of three ways, chosen by the print bar button
' that was pressed. Me_Load lays out the grid, configures the five filter lists, loads the period
' dates and wires the buttons to Print with modes 1, 2 or 3. Print saves the filter settings,
' copies them into the shared ParaFR object, then calls RunSP, which reads ParaFR back into stored
' procedure parameters and fills DataRpt. ParaFR must be fully filled before RunSP runs, because
' RunSP takes every parameter from it.
Imports Welvotro.Libs
Imports System
Imports System.Data
Imports System.Windows.Forms
Public Class YP_rpt33Ended
    ''' <summary>
    ''' Holds the table returned by the last RunSP call, which grid mode binds directly to the grid.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Written by Print and read by RunSP and Me_Load, so its values are whatever the last Print
    ''' call set.
    ''' </summary>
    Private Property ParaFR As New JS_ParaFR
    Private Property Setup As New YP_clsSetup
    Private Sub IniGrid()
        Setup.DataGet()
        dgcGrid.Dock = DockStyle.Fill
        Dim AutoLayout As New JS_BandLayout
        With AutoLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data only when the applied layout produced no
            ' columns, so an existing layout is kept as it is.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    'Lưu các thiết lập điều kiện
    Private Function OptionSave() As Boolean
        ' The filters are saved in a fixed order; the first one that fails skips the rest and
        ' makes Print stop before any query runs.
        If Not AP_Depart1.DataSave Then Return False
        If Not AP_Model1.DataSave Then Return False
        If Not AP_ProdLine1.DataSave Then Return False
        If Not AP_MacListed1.DataSave Then Return False
        If Not AP_ItemListed1.DataSave Then Return False
        Return True
    End Function
    'Thuc hien in
    Private Sub Print(ByVal iReturn As Byte)
        If Not OptionSave() Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .DepartID = AP_Depart1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            .ItemID = AP_ItemListed1.Text

            ' True only in grid mode (2); RunSP passes it on as @IsReturn.
            .IsReturn = iReturn = 2

            .CanPrt = MenuAllow.IsPrt

            .iData = 0
            ' Joins the selected text of the five filters in the same order they are saved.
            .OptionText = AP_Depart1.TextSelected & _
                          AP_Model1.TextSelected & _
                          AP_ProdLine1.TextSelected & _
                          AP_MacListed1.TextSelected & _
                          AP_ItemListed1.TextSelected
        End With

        DataRpt = New DataTable  'Clear DataTable
        If Not RunSP() Then Exit Sub

        ' Mode 1 (the Print button) has no case of its own and falls to Case Else.
        Select Case iReturn
            Case 2   'Grid
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' An empty result leaves the dock panel as it was, and only a grid with rows
                ' auto-hides it.
                If dgbGrid.RowCount <= 0 Then Exit Sub
                DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3  'Pivot
                Dim ptt As New FR.FR_clsPivot
                With ptt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Derived from the Name value, e.g. "YP_frm33Ended" becomes "YP_rpt33Ended"; a
                    ' name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName value that RunSP sends
                    ' as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp33Ended1]"
                End With
                FR.FR_MenuFR.PivotShow(ptt)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    'Lay du lieu tu SQL
    Public Function RunSP() As Boolean
        ' Any exception is shown and leaves the result False, so Print exits without showing data.
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt33Ended"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' The ParaFR field names differ from the parameters: AccountID holds the model
                ' filter, ItemGrpID the production line and ObjectID the machine, matching the
                ' assignments in Print.
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            ' A Nothing result leaves RunSP False, so Print exits just as it does on an exception.
            If Not DataRpt Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' The grid is set up before the filter lists and dates are loaded, and the buttons are wired
    ''' only at the end.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            ' Each list uses the same code for ListID and FilterID, and only the department list
            ' gets an empty Except condition.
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
        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With


        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        AP_PeriodDate1.DataLoad()

        ' Handlers are attached here rather than declared, and each one maps its button to a Print
        ' mode.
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
End Class
