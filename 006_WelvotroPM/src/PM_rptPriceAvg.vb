' Collects the screen's filters into ParaFR, runs the report's stored procedure once, and then
' shows the result in one of three ways, chosen by the print bar button: a printed report (1), a
' read-only grid (2) or a pivot (3). Me_Load sets up each filter picker and the period, lays out
' the grid and wires the three buttons to Print. Print must fill ParaFR before it calls RunSP,
' because RunSP reads every parameter from ParaFR and leaves the rows in DataDetail, which the
' grid path then binds. ProcName is the one setting a derived screen changes to run another
' procedure through the same flow.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

''' <summary>
''' Report form (PM22): the average purchase price of each item within the period (amount before VAT
''' over quantity). Filters go into ParaFR; PM_rptPriceAvg runs once for each grid, viewer or pivot
''' request. PM_rptPriceNearest is this screen over its own procedure (ProcName).
''' </summary>
Public Class PM_rptPriceAvg
    Inherits JS_Form
    ''' <summary>
    ''' Rows from the last RunSP; they are replaced on every request and bound only on the grid
    ''' path.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the viewers; its SessionID is handed to every filter picker and
    ''' to the procedure.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>The report's procedure; the pivot reads z&lt;OutputName&gt;_PM_tmp&lt;name after PM_rpt&gt;2.</summary>
    Protected Property ProcName As String = "PM_rptPriceAvg"
    ''' <summary>
    ''' Applies the saved band layout for this menu. Columns are generated from the data only when
    ''' that layout supplied none, so a saved layout keeps its own columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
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
    ''' _iReturn is 1 to print, 2 to fill the grid and 3 to open the pivot. Each picker must first
    ''' save its selection, and the first one that fails ends the request before anything runs.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' This goes to the procedure as @IsReturn and is True only for the grid request.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optObj.Value
            ' Joins the selected text of all six pickers, in this order, into one string that
            ' travels with the report parameters.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected
        End With
        ' Reset before the run so that rows from the previous request cannot carry over into this
        ' one.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When there are rows, the filter dock auto-hides to give the grid room; when
                ' there are none, it stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _Pivot As New FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Mid from the 7th character drops "PM_rpt". With ProcName PM_rptPriceAvg the
                    ' pivot reads [z<OutputName>_PM_tmpPriceAvg2], and with PM_rptPriceNearest it
                    ' reads [z<OutputName>_PM_tmpPriceNearest2].
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_PM_tmp" + Mid(ProcName, 7) + "2]"
                End With
                FR_MenuFR.PivotShow(_Pivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Runs ProcName with the ParaFR values and the shared output name and stores the result in
    ''' DataDetail. It returns True when a table came back; any exception is shown in a message box
    ''' and returns False, which stops Print.
    ''' </summary>
    Public Function RunSP() As Boolean
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = ProcName
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            Return DataDetail IsNot Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Points each picker at its list and filter ID with this session and menu; the object picker
    ''' offers only rows with IsVendor=1. The colour and size pickers are shown only when the setup
    ''' enables them. The print bar handlers are attached here with AddHandler, not with Handles.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "ADB" : .FilterID = "ADB"
        End With
        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLO" : .FilterID = "CLO"
            .Except = "(IsVendor=1)"
        End With
        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLIG" : .FilterID = "CLIG"
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLI" : .FilterID = "CLI"
        End With
        With AP_ColorListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLIC" : .FilterID = "CLIC"
        End With
        AP_ColorListed1.Visible = JS_Common.JS_SetupAP.IsColor
        With AP_SizeListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLIZ" : .FilterID = "CLIZ"
        End With
        AP_SizeListed1.Visible = JS_Common.JS_SetupAP.IsSize

        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub
    ''' <summary>
    ''' Each print bar button maps to one Print mode: print 1, grid 2, pivot 3.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
End Class
