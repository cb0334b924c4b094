' Collects report filters (branch, item group, item, color, size, period and data option), runs
' the stored procedure MZ_rptNormReal with them, and shows the result as a banded grid, a pivot or
' a report. On load the filter lists are set up, the grid layout is built and the three print-bar
' buttons are wired to Print with modes 1, 2 and 3. Print fills ParaFR first, because RunSP and
' the report viewer both read it. RunSP stores its result in DataDetail, which only grid mode
' binds.
Option Compare Text
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class MZ_rptNormReal
    Inherits JS_Form
    ''' <summary>
    ''' Replaced with an empty table at the start of every Print, then set by RunSP from the
    ''' returned table.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is read in Load and in RunSP but is never assigned in this class.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
#Region "Private Function"
    ''' <summary>
    ''' Applies the saved layout for this menu first, then groups columns into three header bands
    ''' that refer to those columns by name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created only when the layout supplied none, so an existing layout's
            ' columns are kept when data is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without columns there is nothing for the bands to hold, so band grouping is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        ' group band
        Dim dgbBand1 As New JS_HeaderBand, dgbBand2 As New JS_HeaderBand, dgbBand3 As New JS_HeaderBand

        With dgbBand1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("CostUM1N"))
            .Columns.Add(dgbGrid.Columns("CostUM1R"))
            .Columns.Add(dgbGrid.Columns("CostUM1D"))
            .Columns.Add(dgbGrid.Columns("DiffPer"))
        End With
        With dgbBand2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
            .Columns.Add(dgbGrid.Columns("CostUM2N"))
            .Columns.Add(dgbGrid.Columns("CostUM2R"))
            .Columns.Add(dgbGrid.Columns("CostUM2D"))
        End With
        With dgbBand3
            .Caption = "Tổng giá thành"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("CostAmtN"))
            .Columns.Add(dgbGrid.Columns("CostAmtR"))
            .Columns.Add(dgbGrid.Columns("CostAmtD"))
        End With
        ' Assumes the layout produced at least two bands; the new bands use VisibleIndex 2, 3 and
        ' 4 so they sit after these two.
        dgbGrid.Bands(0).Caption = "Sản phẩm"
        dgbGrid.Bands(1).Caption = "Sản phẩm"
        dgbGrid.Bands.Add(dgbBand1)
        dgbGrid.Bands.Add(dgbBand2)
        dgbGrid.Bands.Add(dgbBand3)
    End Sub
    ''' <summary>
    ''' _iReturn is 1 for report, 2 for grid and 3 for pivot. The filters are checked in order, and
    ''' the first DataSave that returns False stops before any query runs.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If AP_Branch1.DataSave = False Then
            Exit Sub
        End If
        If AP_ItemGrpListed1.DataSave = False Then
            Exit Sub
        End If
        If AP_ItemListed1.DataSave = False Then
            Exit Sub
        End If
        If AP_ColorListed1.DataSave = False Then
            Exit Sub
        End If
        If AP_SizeListed1.DataSave = False Then
            Exit Sub
        End If
        With ParaFR
            .iReport = AP_Option21.Value
            .MenuID = MenuAllow.MenuID
            ' For example, MenuID "A" with option 2 gives ReportID "A.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends @IsReturn as True to the procedure.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The five selected texts are joined in this order with no separator added here.
            .OptionText = AP_Branch1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With

        ' A fresh table ensures an earlier result is not left in DataDetail if RunSP fails before
        ' its assignment.
        Me.DataDetail = New DataTable

        If RunSP() = False Then
            Exit Sub
        End If
        If (_iReturn = 2) Then
            Me.dgcGrid.DataSource = Me.DataDetail
            Me.dgbGrid.ExpandAllGroups()
            Me.tabGrid.SelectedTabPage = Me.pageGrid
            ' The filter panel hides itself when rows came back, and stays open on an empty result
            ' so the filters can be changed.
            If dgbGrid.RowCount > 0 Then
                DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Else
                DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            End If
        Else
            If (_iReturn = 3) Then
                Dim pivotInfo As New FR_clsPivot
                With pivotInfo
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "A_frmB" gives the pivot file "A_rptB"; a name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MZ_tmpNormReal2]"
                End With
                FR_MenuFR.PivotShow(pivotInfo)
            Else
                FR_MenuFR.ReportShow(ParaFR)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the call produced a non-Nothing table. Any exception is caught and
    ''' shown here, so callers just stop on False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptNormReal"
                ' Clearing first keeps parameters from an earlier command on JS_SVR from being
                ' sent again.
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID2)

                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                Me.DataDetail = .ReturnDataTable

            End With
            ' Any exception is shown to the user below, and the caller sees only False.
            If Not Me.DataDetail Is Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region "Private Sub Control"
    ''' <summary>
    ''' Each filter list gets the session, menu and list IDs before use. Item group and item lists
    ''' are narrowed by the same Except expression, and color and size appear only when the setup
    ''' enables them. The handlers are attached after Grid has built the layout.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
            .Listed.Except = "((IsLocked=0) AND (iItem IN (7,8,9)))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((IsLocked=0) AND (iItem IN (7,8,9)))"
        End With
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            .Visible = JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()
        Grid()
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
