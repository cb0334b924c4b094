' A filter form for a purchase-order report. On load it prepares the period picker, sets up the
' result grid and each list control with the session and menu IDs, and wires the print bar. Each
' print-bar button calls Print with a mode, and Print saves every list control, copies the filter
' values into the shared ParaFR, runs the PM_rptPOTrial stored procedure into DataDetail, and then
' shows the result. When ParaFR arrives flagged for drill-down, activation restores filters from
' it and prints once. Option Compare Text makes string comparisons here, such as the column-name
' Select Case, case-insensitive.
Option Compare Text

Imports Welvotro.Libs

#Region "Imports"
Imports Welvotro.AP
Imports Welvotro.FR
#End Region
Public Class PM_rptPOTrial

#Region "Khai bao bien noi bo Form"

    ''' <summary>
    ''' Holds the table from the last RunSP call, and is bound to the grid in grid mode.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Public so a caller can preset it, including the drill-down flag. Its SessionID is handed to
    ''' every list control in IniForm.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

#End Region

#Region "Khoi tao form"

    Private Sub IniForm()
        dgcGrid.Dock = DockStyle.Fill

        'Dinh dang cham so hien thi
        Dim LayoutDGrid As JS_BandLayout = New JS_BandLayout
        With LayoutDGrid
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With


        'Ẩn 2 số liệu VND
        With dgbGrid
            ' Columns are generated from the data only when the designed grid has none. Otherwise
            ' the designed layout is kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            ' In quantity-only mode the ID, unit cost and all original and base amount columns are
            ' hidden. These named columns must already exist in the grid at this point.
            If AP_Shared.DefaultPM.IsOnlyQty Then
                .Columns("OrglID").Visible = False
                .Columns("CostUM").Visible = False
                .Columns("OrglAmtBefVatPO").Visible = False
                .Columns("OrglAmtBefVatPI").Visible = False
                .Columns("OrglAmtBefVatRM").Visible = False
                .Columns("BaseAmtBefVatPO").Visible = False
                .Columns("BaseAmtBefVatPI").Visible = False
                .Columns("BaseAmtBefVatRM").Visible = False
            End If
            .HideBand()
        End With

        '-------------------------------------------------- 
        With New AP_clsFramework With {.TransID = "PO"}
            .DataLoad()
            optPO.Value = .vPrintStatus()
        End With

        ' Each list control is given the session, the menu, its list ID and a filter ID. Where
        ' Except is set, it narrows the rows offered, for example POs with IsParent=0, vendors
        ' only, and unlocked users.
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With

        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With

        With AP_PRListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "PR"
            .Listed.Except = ""
        End With

        With AP_POListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PO"
            .Listed.FilterID = "PO"
            .Listed.Except = "(IsParent=0)"
        End With

        With AP_Object1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsVendor=1)"
        End With

        With AP_CreatorList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        ' Uses list "CLIR" but shares the "CLI" filter ID with the item list below.
        With AP_RItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' The color and size pickers are shown only when the setup enables them.
            .Visible = JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

    End Sub

#End Region

#Region "Thuc hien lenh in"

    ''' <summary>
    ''' _iReturn selects the output: 2 is the grid, 3 is the pivot, and any other value opens the
    ''' report viewer.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Every list control must save successfully. The first failure ends Print before ParaFR is
        ' changed or the procedure runs.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_PRListed1.DataSave Then Exit Sub
        If Not AP_Object1.DataSave Then Exit Sub
        If Not AP_CreatorList.DataSave Then Exit Sub
        If Not AP_POListed1.DataSave Then Exit Sub
        If Not AP_RItemListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' AccountID and EntryID both take the PR list text. RunSP sends EntryID as @PRID.
            .AccountID = AP_PRListed1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .EntryID = AP_PRListed1.Text
            .ObjectID = AP_Object1.Text
            .CreatorID = AP_CreatorList.Text
            .POID = AP_POListed1.Text
            .ProductID = AP_RItemListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode. The value is passed to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iFilter = optPO.Value
            .iReport = optObj.Value
            .iData = 1
            ' Joins each control's selected-text summary in a fixed order into one string.
            .OptionText = AP_Branch1.TextSelected + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected + AP_PRListed1.TextSelected + AP_Object1.TextSelected + AP_CreatorList.TextSelected + AP_POListed1.TextSelected + AP_RItemListed1.TextSelected + AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected
        End With

        ' Reset so no rows from an earlier run can be shown if this run fails.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' DockPanel1 auto-hides when rows came back and stays visible when the result is
                ' empty.
                DockPanel1.Visibility = If(dgbGrid.RowCount > 0, DevExpress.XtraBars.Docking.DockVisibility.AutoHide, DevExpress.XtraBars.Docking.DockVisibility.Visible)
            Case 3
                ' PivotFile is derived from the form name, so a form named "PM_frmPOTrial" gives
                ' "PM_rptPOTrial". PivotStr reads the table named from the same JS_OutputName that
                ' RunSP passes as @OutputName.
                Dim FRFilePivot = New FR_clsPivot With {
            .MenuID = MenuAllow.MenuID,
            .PivotTitle = Text,
            .PivotFile = Replace(Name, "_frm", "_rpt"),
            .Date1 = ParaFR.Date1,
            .Date2 = ParaFR.Date2,
            .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_PM_tmpPOTrial2]"
        }
                FR_MenuFR.PivotShow(FRFilePivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#End Region

#Region "Tra ve DataTable"

    ''' <summary>
    ''' Returns True when the procedure returned a non-null table, even an empty one. Any exception
    ''' is shown in a message box and the result stays False. Parameters are cleared first, so
    ''' nothing from a previous command carries over.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPOTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@PRID", ParaFR.EntryID)
                .SqlParaAdd("@POID", ParaFR.POID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iPO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#Region "Events: Activated, Load"

    ''' <summary>
    ''' Runs on every activation but acts only when IsThrilldown is set. Only the branch, period, PO
    ''' and the two option groups are restored; the other lists keep their current values. The print
    ''' mode comes from ParaFR.iReturn.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown Then
            With ParaFR
                AP_Branch1.Text = .BranchID
                AP_Branch1.IsBranch = ParaFR.IsBranch
                AP_PeriodDate1.PeriodID = .PeriodID
                AP_PeriodDate1.Date1 = .Date1
                AP_PeriodDate1.Date2 = .Date2
                AP_POListed1.Text = .POID
                optPO.Value = CByte(.iFilter)
                optObj.Value = CByte(.iReport)
                ' Cleared before printing so that a later activation does not repeat the
                ' drill-down.
                .IsThrilldown = False
            End With
            Print(CByte(ParaFR.iReturn))
        End If
    End Sub

    ''' <summary>
    ''' The period picker is loaded before IniForm, and the print-bar handlers are attached last.
    ''' Until this runs, no button can call Print.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        AP_PeriodDate1.DataLoad()
        IniForm()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

#End Region

#Region "Events: PrintBar, Grid"

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' A double-click on a data row opens the PO entry for that row's OrderID. Group rows have
    ''' negative handles and are ignored.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim MnuAllow As JS_MenuAllow = New JS_MenuAllow
            With MnuAllow
                .MenuID = "PO"
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "OrderID"))
            End With
            AP_Menu.MenuMdi(MnuAllow)
        End If
    End Sub

    ''' <summary>
    ''' Only data rows in the DevDate column are painted.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with ProgrPO of 99 or more are left unpainted.
                If dr("ProgrPO") >= 99 Then Exit Sub
                ' A date in the past is painted tomato. For example, yesterday gives a DateDiff of
                ' -1 and is painted, while today gives 0 and is not.
                If DateDiff(DateInterval.Day, Today, CDate(dr("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

#End Region

End Class
