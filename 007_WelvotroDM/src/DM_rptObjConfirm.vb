' Builds a balance-confirmation report for objects. Load sets up the list pickers and a default
' date, and each print-bar button then calls Print with a mode. Print checks the pickers, copies
' their values into ParaFR and runs RunSP. RunSP calls the DM_rptConfirm procedure with values
' from ParaFR and keeps the returned table in DataDetail. Depending on the mode, the result is
' shown as a grid, a pivot or a printed report.
Option Compare Text

#Region " Imports "
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports System.Data
Imports Welvotro.CL
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors

#End Region

Public Class DM_rptObjConfirm

#Region " Dim "

    ''' <summary>
    ''' Holds the table returned by RunSP. Print replaces it before each run, and grid mode binds it
    ''' to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Carries filter values from Print to RunSP and to the viewers. Its SessionID is read here but
    ''' never set in this class.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

#End Region

#Region " Private Sub & Function "

    ''' <summary>
    ''' Applies the band layout for this menu. When the grid has columns, it also groups the seven
    ''' contact columns into a new band.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        'Bands
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        'Đối tượng
        With dgbGrid
            ' Columns are auto-created only when the layout gave the grid none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns, the named lookups below would find nothing, so the extra band is
        ' skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        'Tính toán
        Dim _Band As New JS_HeaderBand
        With _Band
            .Caption = "Thông tin liên hệ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("Address1"))
            .Columns.Add(dgbGrid.Columns("TaxCode"))
            .Columns.Add(dgbGrid.Columns("Contact"))
            .Columns.Add(dgbGrid.Columns("Title"))
            .Columns.Add(dgbGrid.Columns("Tel"))
            .Columns.Add(dgbGrid.Columns("Fax"))
            .Columns.Add(dgbGrid.Columns("Email"))
        End With
        With dgbGrid
            ' Assumes the layout produced at least two bands.
            .Bands(0).Caption = "Đối tượng"
            .Bands(1).Caption = "Số dư công nợ"
            .Bands.Add(_Band)
        End With
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker's DataSave must return True before any value is read. Any False ends Print
        ' with no message.
        If AP_Branch1.DataSave = False Then Return
        If AP_AcctListed1.DataSave = False Then Return
        If AP_ObjGrpList.DataSave = False Then Return
        If AP_ObjectListed1.DataSave = False Then Return

        'Dataset
        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' The modes are 1 for a printed report, 2 for the grid and 3 for a pivot. IsReturn is
            ' True only in grid mode and is passed on to the procedure.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 1
            .ListID = "%"
            '
            .Date1 = cldDate.DateTime.AddDays(nudDay.Value)
            .Date3 = cldDate.DateTime
            .iFilter = nudDay.Value
        End With
        ' Clearing the table first means a failed run leaves no data from an earlier run.
        DataDetail = New DataTable
        If RunSP() = False Then Return
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room. With none, it
                ' stays open so the filters can be changed.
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
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named from JS_OutputName, the same value sent as
                    ' @OutputName, so it depends on RunSP having run just before.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpConfirmBal1]"
                End With
                FR_MenuFR.PivotShow(_Pivot)
            Case Else
                ' Mode 1, and any other value, opens the report viewer with ParaFR.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False if the call throws (the error message is shown) or gives back Nothing.
    ''' Print then stops without showing a report.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False unless the call completes and returns a table.
        Dim _Return = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptConfirm"
                ' Parameters are cleared first because JS_SVR is shared and may still hold
                ' parameters from another command.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@ListID", ParaFR.ListID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail Is Nothing = False Then _Return = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text)
        End Try
        Return _Return
    End Function

#End Region

#Region " Events - Load "

    ''' <summary>
    ''' Each picker gets its list and filter codes before first use. The account list shows only
    ''' unlocked, non-parent accounts whose iAccount is 2 or 3.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA"
            .Except = "((IsLocked=0) AND (IsParent=0) AND (iAccount IN (2,3)))"
        End With
        With AP_ObjGrpList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLOG"
            .FilterID = "CLOG"
        End With
        With AP_ObjectListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
        End With
        ' The period is loaded and the grid laid out before the defaults of today and 30 days are
        ' set.
        AP_PeriodDate1.DataLoad()
        Grid()
        cldDate.DateTime = Today
        nudDay.Value = 30

        'Events - Print
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

#End Region

#Region " Events - Print "

    ''' <summary>
    ''' The three click handlers only pick the mode for Print.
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
