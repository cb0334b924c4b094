' A filter-driven item movement report. Me_Load sets up the picker controls and the banded grid,
' and the three print-bar handlers call Print with 1, 2 or 3. Print checks each picker, copies the
' choices into ParaFR, and calls RunSP. RunSP runs the IM_rptItemMode stored procedure and keeps
' the returned table in DataDetail. Print then binds that table to the grid, opens a pivot over
' the procedure's output table, or passes ParaFR to the report viewer; double-clicking a grid row
' opens the row's source document.
Option Compare Text

Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Public Class IM_rptItemMode
#Region " Private var "
    ''' <summary>
    ''' Holds the last procedure result. Print resets it to an empty table before each run, so a
    ''' failed run leaves it empty instead of holding the previous rows.
    ''' </summary>
    Private _DataDetail As New DataTable
    ''' <summary>
    ''' Print fills this and RunSP and the viewers read it. SessionID is read in Me_Load and RunSP
    ''' but never set in this class, so its value comes from the initial instance or from whoever
    ''' assigns the public property.
    ''' </summary>
    Private _ParaFR As New JS_ParaFR
#End Region

#Region " Properties "
    Private Property DataDetail() As DataTable
        Get
            Return _DataDetail
        End Get
        Set(ByVal Value As DataTable)
            _DataDetail = Value
        End Set
    End Property

    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal Value As JS_ParaFR)
            _ParaFR = Value
        End Set
    End Property
#End Region

#Region " Grid "
    ''' <summary>
    ''' If JS_BandedLayout.Layout leaves the view with no columns, the method returns before
    ''' building any bands. Every band below looks its columns up by name, so they must exist first.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim dgvGrid As New JS_BandedLayout
        With dgvGrid
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created from the data only when the layout supplied none, so
            ' columns restored from a saved layout are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            If .Columns.Count <= 0 Then Exit Sub
            ' In quantity-only mode both cost amount columns are hidden, leaving only the three
            ' unit quantities under Nhập and Xuất.
            If AP_Shared.DefaultIM.IsOnlyQty = True Then
                .Columns("BCostAmt").Visible = False
                .Columns("CCostAmt").Visible = False
            End If
        End With

        'UM1
        Dim JS_Band As New JS_HeaderBand
        ' VisibleIndex 2 to 5 orders the four added bands: units, Nhập, Xuất, then the other
        ' information.
        With JS_Band
            .Caption = "Đơn vị tính"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("UM3Name"))
        End With

        'BQty
        Dim JS_BandBQty As New JS_HeaderBand
        With JS_BandBQty
            .Caption = "Nhập"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("BQtyUM1"))
            .Columns.Add(dgbGrid.Columns("BQtyUM2"))
            .Columns.Add(dgbGrid.Columns("BQtyUM3"))
            .Columns.Add(dgbGrid.Columns("BCostAmt"))
        End With

        'CQty
        Dim JS_BandCQty As New JS_HeaderBand
        With JS_BandCQty
            .Caption = "Xuất"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("CQtyUM1"))
            .Columns.Add(dgbGrid.Columns("CQtyUM2"))
            .Columns.Add(dgbGrid.Columns("CQtyUM3"))
            .Columns.Add(dgbGrid.Columns("CCostAmt"))
        End With

        'Other
        Dim JS_BandOther As New JS_HeaderBand
        With JS_BandOther
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("StoreID"))
            .Columns.Add(dgbGrid.Columns("LocalID"))
            .Columns.Add(dgbGrid.Columns("IvmAcctID"))
            .Columns.Add(dgbGrid.Columns("OffAcctID"))
            .Columns.Add(dgbGrid.Columns("ProjID"))
            .Columns.Add(dgbGrid.Columns("JobID"))
            .Columns.Add(dgbGrid.Columns("CostID"))
            .Columns.Add(dgbGrid.Columns("Remark1"))
            .Columns.Add(dgbGrid.Columns("IEModeName1"))
            .Columns.Add(dgbGrid.Columns("DevReceiver"))
            .Columns.Add(dgbGrid.Columns("DevAddr"))
            .Columns.Add(dgbGrid.Columns("CreatorID"))
            .Columns.Add(dgbGrid.Columns("CreatedDate"))
        End With

        ' The view's built-in fixed band and scroll band are captioned here; they are not created
        ' in this method.
        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Mặt hàng"
        dgbGrid.Bands.Add(JS_Band)
        dgbGrid.Bands.Add(JS_BandBQty)
        dgbGrid.Bands.Add(JS_BandCQty)
        dgbGrid.Bands.Add(JS_BandOther)
        dgbGrid.BestFitColumns()

    End Sub
#End Region

#Region " Print and Show "

    ''' <summary>
    ''' _iReturn picks the output: 2 shows the grid, 3 shows the pivot, and 1 or any other value
    ''' shows the printed report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)

        ' Each picker must save successfully, in this order. The first failure stops Print before
        ' ParaFR or DataDetail change.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_TransListed.DataSave() = False Then Exit Sub
        If AP_ObjList1.DataSave() = False Then Exit Sub
        If AP_IEModeList1.DataSave() = False Then Exit Sub
        If AP_AcctListed1.DataSave() = False Then Exit Sub
        If AP_StoreListed1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            ' ReportID joins the menu ID and the option group with a dot, so group 2 on menu M
            ' gives "M.2".
            .iReport = AP_Option2Chk1.ValueGrp
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .EntryID = AP_IEModeList1.Text
            .ObjectID = AP_ObjList1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid output. RunSP passes it to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value

            ' Each picker's selected text is joined with no separator between them.
            .OptionText = AP_Branch1.TextSelected & _
                          AP_TransListed.TextSelected & _
                          AP_ObjList1.TextSelected & _
                          AP_IEModeList1.TextSelected & _
                          AP_AcctListed1.TextSelected & _
                          AP_StoreListed1.TextSelected & _
                          AP_ItemGrpListed1.TextSelected & _
                          AP_ItemListed1.TextSelected

        End With

        DataDetail = New DataTable
        ' If the procedure fails, nothing is shown, and the grid keeps whatever it was bound to
        ' before.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back and stays visible when the
                ' result is empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3
                Dim Pivot As New FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The file name comes from the form name, for example "IM_frmItemMode" becomes
                    ' "IM_rptItemMode". A name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table the procedure names from JS_OutputName, which RunSP passes
                    ' as @OutputName. This only works because RunSP has just run with the same
                    ' value.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpItemMode2]"
                End With
                MenuFR.PivotShow(Pivot)

            Case Else 'Printf

                MenuFR.ReportShow(ParaFR)

        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when the procedure gave back a table. An exception shows its message and
    ''' returns False, and Print then shows nothing else.
    ''' </summary>
    Public Function RunSP() As Boolean

        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptItemMode"
                ' Clearing first stops parameters from an earlier command on the shared JS_SVR
                ' from going out with this call.
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                ' The transaction filter is read straight from the picker, because ParaFR has no
                ' field for it.
                .SqlParaAdd("@TransID", AP_TransListed.Text)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@IEModeID", ParaFR.EntryID)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable()
            End With

            If DataDetail IsNot Nothing Then RunSP = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Function
#End Region

#Region " Form Event "

    ''' <summary>
    ''' Empty handler; nothing happens on activation.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Each picker gets the session, the menu, and a list and filter ID. The Except strings limit
    ''' transactions to IsInventory=1 and accounts to non-parent ones with iAccount=5. The period,
    ''' the grid layout and the print-bar handlers are set up after that.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            .Listed.Except = "(IsInventory=1)"
        End With

        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With

        With AP_IEModeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIE"
            .Listed.FilterID = "CLIE"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        AP_PeriodDate1.DataLoad()
        ' Grid runs once here, before any data is bound, so it builds the bands only when the
        ' saved layout already provides the named columns.
        Grid()

        ' Quantity-only mode forces the option on and disables it, which matches the cost columns
        ' being hidden in Grid.
        If AP_Shared.DefaultIM.IsOnlyQty = True Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If

        ' The handlers are attached at load instead of with Handles. Each Load attaches them once,
        ' and each click then calls Print with its own mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

#End Region

    Private Sub AP_Option2Chk1_ValueChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option value 2 always forces the check on. Turning it off is left free only for
        ' other values.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

#Region " Print Bar "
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

    ''' <summary>
    ''' Only a double click on a row with a non-negative handle opens anything, so group rows, which
    ''' have negative handles in the grid, are ignored. The row's TransID becomes the menu to open
    ''' and DocumentID the entry within it.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim Allow As New JS_MenuAllow
                With Allow
                    .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                    .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
                End With
                AP_Menu.MenuMdi(Allow)
            End If
        End If
    End Sub
End Class
