' A report form that collects branch, account, period and data filters, runs the FA_rptPreCostAllo
' stored procedure, and shows the result as a printed report, an on-screen banded grid or a pivot
' view. Me_Load sets up the filter lists and builds the grid bands once. Each print-bar button
' then calls Print with mode 1, 2 or 3. Print copies the filters into ParaFR, and RunSP reads
' ParaFR to fill DataDetail, which only grid mode binds directly.
Option Compare Text
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR


Public Class FA_rptPreCostAllo
#Region "Khai bao bien"
    ''' <summary>
    ''' Holds the latest result of RunSP. Print replaces it with an empty table before each run.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared between Me_Load, Print and RunSP. SessionID is read here but never assigned in this
    ''' class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region
#Region "Khai bao Prop"
#End Region
#Region "Khai bao Function"

    ''' <summary>
    ''' Applies the saved layout for this menu ID, then nests the existing columns into header
    ''' bands. Bands are built only when the layout already supplies columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _Grid As New JS_BandedLayout
        With _Grid
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid

            ' True only when the layout left the grid without columns, so columns are generated
            ' from the first DataTable that is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True

        End With
        ' The named column lookups below need existing columns, so an empty grid stops here with
        ' auto-populate on.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim _BandA As New JS_HeaderBand
        With _BandA
            .Caption = ("Đầu kỳ")
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("PreAmtA")) : .Columns.Add(dgbGrid.Columns("DepAmtA")) : .Columns.Add(dgbGrid.Columns("BalAmtA"))
        End With
        Dim _BandB As New JS_HeaderBand
        With _BandB
            .Caption = ("Phát sinh")
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("PreAmtB")) : .Columns.Add(dgbGrid.Columns("AlloAmtB"))
        End With


        Dim _BandC As New JS_HeaderBand
        With _BandC
            .Caption = ("Cuối kỳ")
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("PreAmtC")) : .Columns.Add(dgbGrid.Columns("DepAmtC")) : .Columns.Add(dgbGrid.Columns("BalAmtC"))
        End With

        ' Groups the opening, movement and closing amount bands under one parent. Both this band
        ' and its "Cuối kỳ" child use VisibleIndex 2, at different nesting levels.
        Dim _BandV As New JS_HeaderBand
        With _BandV
            .Caption = ("Giá trị") : .VisibleIndex = 2
            .Children.Add(_BandA) : .Children.Add(_BandB) : .Children.Add(_BandC)
        End With


        Dim _BandAL As New JS_HeaderBand
        With _BandAL
            .Caption = ("Đầu kỳ")
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("PreLifeA")) : .Columns.Add(dgbGrid.Columns("DepLifeA")) : .Columns.Add(dgbGrid.Columns("BalLifeA"))
        End With
        Dim _BandBL As New JS_HeaderBand
        With _BandBL
            .Caption = ("Trong kỳ")
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("PreLifeB")) : .Columns.Add(dgbGrid.Columns("AlloLifeB"))
        End With

        Dim _BandCL As New JS_HeaderBand
        With _BandCL
            .Caption = ("Cuối kỳ")
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("PreLifeC")) : .Columns.Add(dgbGrid.Columns("DepLifeC")) : .Columns.Add(dgbGrid.Columns("BalLifeC"))
        End With

        ' Mirrors the amount bands using the Life columns. The same opening, period and closing
        ' split applies.
        Dim _BandVL As New JS_HeaderBand
        With _BandVL
            .Caption = ("Thời gian") : .VisibleIndex = 3
            .Children.Add(_BandAL) : .Children.Add(_BandBL) : .Children.Add(_BandCL)
        End With

        Dim _Expense As New JS_HeaderBand
        With _Expense
            .Caption = ("Thông tin khác") : .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("AlloAcctID")) : .Columns.Add(dgbGrid.Columns("ProjID"))
            .Columns.Add(dgbGrid.Columns("JobID")) : .Columns.Add(dgbGrid.Columns("CostID"))
        End With
        dgbGrid.BandFixed.Caption = ("Khoản mục chi phí")
        dgbGrid.BandScroll.Caption = ("Khoản mục chi phí")
        ' Top-level bands appear in the order they are added: values, time, then other info.
        dgbGrid.Bands.Add(_BandV)
        dgbGrid.Bands.Add(_BandVL)
        dgbGrid.Bands.Add(_Expense)
        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Mode 2 fills the grid and mode 3 opens the pivot. Mode 1, or any other value, shows the
    ''' report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Stops when the branch or account selector reports DataSave as False.
        If AP_Branch1.DataSave = False Then Return
        If AP_AcctListed1.DataSave = False Then Return
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode. RunSP passes it as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 0
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
        End With

        DataDetail = New DataTable
        ' A failed run leaves DataDetail as the empty table and shows nothing.
        If RunSP() = False Then
            Return
        End If

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail : dgbGrid.ExpandAllGroups() : dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' Auto-hides the filter panel when rows exist, so the grid gets the space. With no
                ' rows the panel stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim _Pivot As New FR.FR_clsPivot
                With _Pivot
                    ' For example, a form Name of "FA_frmX" gives the pivot file "FA_rptX".
                    .MenuID = MenuAllow.MenuID : .PivotTitle = Me.Text : .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1 : .Date2 = ParaFR.Date2
                    ' Reads a server table named from the same JS_OutputName that RunSP sends as
                    ' @OutputName. It does not use DataDetail.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_FA_tmpPreCostAllo2]"
                End With
                FR.MenuFR.PivotShow(_Pivot)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns True when the server call yields a non-null table. Any exception is shown in a
    ''' message box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Result As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure : .SqlText = "FA_rptPreCostAllo"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1) : .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@PreAcctID", ParaFR.AccountID) : .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn) : .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' An empty table still counts as success.
            If Not DataDetail Is Nothing Then _Result = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Result
    End Function
#End Region
#Region "Khai bao su kien"
#End Region
#Region "Khai bao form load"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The lists are configured before Grid runs, and the print-bar handlers are attached last,
        ' after the form is ready.
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "ADB" : .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLA" : .FilterID = "CLA"
            ' Limits the account list to unlocked, non-parent accounts whose ID starts with 142 or
            ' 242.
            .Except = "((IsLocked=0) AND (IsParent=0) AND ((AccountID LIKE '142%') OR (AccountID LIKE '242%')))"
        End With
        AP_PeriodList1.DataLoad()
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint : AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid : AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
#End Region
#Region "Khai bao JS_PrintBar"
    ''' <summary>
    ''' Report mode.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region

End Class
