' Filters, runs and shows a report from the stored procedure "MM_rptMaterialU", whose rows carry
' document, quantity, cost and order columns. On load the form sets up each filter picker and the
' banded grid, then wires the print bar buttons to Print with a mode number. Print checks each
' picker, copies its values into ParaFR and calls RunSP, which fills DataDetail. The result then
' goes to the grid, to a pivot over a table named from JS_OutputName, or to the report viewer.
' Double-clicking a grid row opens the document that row came from.
Option Compare Text
#Region " Imports "
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
#End Region
Public Class MM_rptMaterialU

#Region " Declare "
    ''' <summary>
    ''' Holds the rows of the last run. Print replaces it with a new table before each run, and only
    ''' grid mode binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID must be set before the form loads, because Me_Load copies it into every picker and
    ''' RunSP sends it. Print never sets SessionID but overwrites the other filter fields on every
    ''' run.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#End Region

#Region " Grid "
    ''' <summary>
    ''' Applies the saved banded layout for this menu, then groups named columns into three extra
    ''' bands. If the layout gives no columns, the method stops early and leaves the grid to create
    ''' its columns from the data source on first bind.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        '--------------------------------------------------------------------------
        Dim oLayOut As New JS_BandedLayout
        With oLayOut
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-populate is switched on only when the layout produced no columns, so a saved
            ' layout is not overwritten by data columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band code below looks up columns by name, so it is skipped when there are no columns
        ' to group.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' VisibleIndex values 2, 3 and 4 place the new bands in that order among the grid's bands.
        Dim oBand2 = New JS_HeaderBand
        With oBand2
            .Caption = "Số lượng - Giá trị"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
            .Columns.Add(dgbGrid.Columns("CostAmt"))
        End With

        Dim oBand3 = New JS_HeaderBand
        With oBand3
            .Caption = "Đơn - Lệnh"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("StageName1"))
            .Columns.Add(dgbGrid.Columns("TransMO"))
            .Columns.Add(dgbGrid.Columns("MOID"))
            .Columns.Add(dgbGrid.Columns("FItemID"))
            .Columns.Add(dgbGrid.Columns("FColorID"))
            .Columns.Add(dgbGrid.Columns("FSizeID"))
        End With

        Dim oBand4 = New JS_HeaderBand
        With oBand4
            .Caption = "Đơn hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        ' Only the captions of the grid's fixed and scrolling bands are set here.
        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Nguyên liệu"

        dgbGrid.Bands.Add(oBand2)
        dgbGrid.Bands.Add(oBand3)
        dgbGrid.Bands.Add(oBand4)

        ' Best fit runs after the bands are added, so column widths match the final layout.
        dgbGrid.BestFitColumns()

    End Sub
#End Region

#Region " Code - Noncode "

    ''' <summary>
    ''' _iReturn selects the output: 1 is the printed report, 2 is the grid and 3 is the pivot. Each
    ''' picker's DataSave must return True. The first False stops the method before ParaFR is
    ''' changed or the procedure runs.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then
            Exit Sub
        End If
        If Not AP_ObjListed1.DataSave Then
            Exit Sub
        End If
        If Not AP_SOListed1.DataSave Then
            Exit Sub
        End If
        If Not AP_MPListed1.DataSave Then
            Exit Sub
        End If
        If Not AP_MOListed1.DataSave Then
            Exit Sub
        End If
        If Not AP_ObjListed1.DataSave Then
            Exit Sub
        End If
        If Not AP_StageList1.DataSave Then
            Exit Sub
        End If
        If Not AP_RItemList.DataSave Then
            Exit Sub
        End If
        If Not AP_FItemList.DataSave Then
            Exit Sub
        End If
        If Not AP_MItemList.DataSave Then
            Exit Sub
        End If
        If Not AP_MFCreator.DataSave Then
            Exit Sub
        End If

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .StageID = AP_StageList1.Text
            .ObjectID = AP_ObjListed1.Text
            .ProductID = AP_RItemList.Text
            .ItemGrpID = AP_FItemList.Text
            .ItemID = AP_MItemList.Text
            .CreatorID = AP_MFCreator.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode. For example, Print(2) sends @IsReturn = True, while Print(1)
            ' and Print(3) send False.
            .IsReturn = _iReturn = 2
            .iFilter = optTrans.Value
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins the selected-text summary of each picker into one string, with no separators
            ' added here.
            .OptionText = AP_Branch1.TextSelected _
                        & AP_ObjListed1.TextSelected _
                        & AP_SOListed1.TextSelected _
                        & AP_MPListed1.TextSelected _
                        & AP_MOListed1.TextSelected _
                        & AP_RItemList.TextSelected _
                        & AP_FItemList.TextSelected _
                        & AP_StageList1.TextSelected _
                        & AP_MItemList.TextSelected _
                        & AP_MFCreator.TextSelected
        End With

        ' A fresh table means that if RunSP fails before the procedure returns, DataDetail is an
        ' empty table and holds none of the previous run's rows.
        DataDetail = New DataTable
        ' On failure RunSP has already shown the error, so nothing else is displayed.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel auto-hides when rows came back, so the grid has more room, and
                ' stays visible when the result is empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'Pivot
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file name from the form name. For example, "AB_frmXyz"
                    ' becomes "AB_rptXyz", and a name without "_frm" is left unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP passes as @OutputName.
                    ' For example, "A1" gives [zA1_MM_tmpMaterialU2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMaterialU2]"
                End With
                FR.MenuFR.PivotShow(oPivot)
            Case Else
                ' Covers mode 1 and any other value. The whole ParaFR is passed to the report
                ' viewer.
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Runs the report procedure with the values already copied into ParaFR. Any exception is
    ''' caught, shown in a message and gives False; a Nothing table also gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                ' Some parameter names differ from the ParaFR field names: ProductID goes to
                ' @RItemID, ItemGrpID to @FItemID, ItemID to @MItemID and iFilter to @iTrans.
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMaterialU"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)
                .SqlParaAdd("@iTrans", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' The returned table replaces DataDetail, so the empty table created in Print is
                ' discarded on success.
                DataDetail = .ReturnDataTable()
            End With
            If Not DataDetail Is Nothing Then
                bReturn = True
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function

#End Region

#Region " Method - Function - Event "

    ''' <summary>
    ''' Each picker receives the session and menu, a list ID and a filter ID, and in some cases an
    ''' Except expression that is handed to the picker as it stands. After that come the period
    ''' dates, the grid layout and the print bar handlers. The buttons reach Print only after this
    ''' handler has run.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
            ' Except is set explicitly to an empty string for this picker.
            .Listed.Except = ""
        End With
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
        End With
        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            .Listed.Except = ""
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsVendor=1) OR (IsDepartment=1))"
        End With
        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With
        With AP_RItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            ' All three item pickers share FilterID "CLI" but use different ListIDs and Except
            ' expressions.
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With AP_FItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With AP_MItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (2,7,9))"
        End With
        With AP_MFCreator
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With
        '--------------------------------------------------------------------------------------------------------
        AP_PeriodDate1.DataLoad()
        ' Grid runs before any data is bound, so at this point only layout-defined columns exist
        ' for banding.
        Grid()
        ' The handlers are attached with AddHandler rather than Handles, so they exist only after
        ' Load.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Mode 1 hands ParaFR to the report viewer.
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        ' Mode 2 binds the rows to the grid on this form.
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        ' Mode 3 opens a pivot over the output table.
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to double-clicks on data rows. Negative row handles, such as group rows, are
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim oMenuAllow As New JS_MenuAllow
            With oMenuAllow
                ' The row's TransID is used as the menu to open and DocumentID as the entry, so
                ' the result set must contain both columns.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(oMenuAllow)
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) _
    Handles dgbGrid.CustomDrawCell

    End Sub

#End Region


End Class
