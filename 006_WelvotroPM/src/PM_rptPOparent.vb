' Collects report filters, copies them into the shared ParaFR object, runs the PM_rptPOparent
' stored procedure and shows the result as a banded grid, a pivot or a printed report. Me_Load
' sets up each filter lookup and the grid layout before it attaches the print bar handlers, so
' every button and the drill-down activation go through Print. ParaFR is shared state: a caller
' that sets IsThrilldown makes the next activation restore the filters and run Print once. A
' double-click opens the row's order, and cell drawing marks late delivery dates.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.EV
Imports Welvotro.SVR
Imports Welvotro.AP

Public Class PM_rptPOparent
    ''' <summary>
    ''' Holds the table from the last RunSP call. The grid binds to it in grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable

#Region " Properties "
    Dim _ParaFR As New JS_ParaFR

    ''' <summary>
    ''' The setter replaces the whole object, so a caller can hand in drill-down values before the
    ''' form is activated.
    ''' </summary>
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
    ''' Loads the saved layout for this menu ID, then adds unit and other-info bands over the named
    ''' columns. It ends by reading the default PO filter option.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        'Layout Master Grid
        With New JS_BandLayout
            .GridID = Me.MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        ' With no saved columns the view fills its columns from the data source when it is bound.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
        ' Without saved columns the lookups by name below would find nothing, so band building is
        ' skipped and only the print status default is loaded.
        If dgbGrid.Columns.Count <= 0 Then GoTo PrintStatus

        'Create Band
        Dim bndDVT1 As New JS_HeaderBand
        With bndDVT1
            .Caption = "ĐVT giao dịch"
            .VisibleIndex = 2
            ' Bands pick up columns by field name, so they are built only from the saved grid
            ' layout's columns.
            .Columns.Add(dgbGrid.Columns("UMName"))
            .Columns.Add(dgbGrid.Columns("QtyUMPOM"))
            .Columns.Add(dgbGrid.Columns("QtyUMPOP"))
            .Columns.Add(dgbGrid.Columns("QtyUMPOR"))
        End With

        Dim bndDVT2 As New JS_HeaderBand
        With bndDVT2
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1POM"))
            .Columns.Add(dgbGrid.Columns("QtyUM1POP"))
            .Columns.Add(dgbGrid.Columns("QtyUM1POR"))
        End With

        Dim bndDVT3 As New JS_HeaderBand
        With bndDVT3
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2POM"))
            .Columns.Add(dgbGrid.Columns("QtyUM2POP"))
            .Columns.Add(dgbGrid.Columns("QtyUM2POR"))
        End With

        Dim bndOther As New JS_HeaderBand
        With bndOther
            .Caption = "Thông tin khác"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("OrderDate"))
            .Columns.Add(dgbGrid.Columns("Memo1"))
            .Columns.Add(dgbGrid.Columns("ItemName1"))
            .Columns.Add(dgbGrid.Columns("CreatorID"))
            .Columns.Add(dgbGrid.Columns("CreatedDate"))
        End With

        With dgbGrid
            ' Bands 0 and 1 must already exist in the saved layout. The new bands take visible
            ' indexes 2, 3, 4 and 6, after those two.
            .Bands(1).Caption = "Đơn hàng tổng"
            .Bands(0).Caption = "Mặt hàng"
            .Bands.Add(bndDVT1)
            .Bands.Add(bndDVT2)
            .Bands.Add(bndDVT3)
            .Bands.Add(bndOther)
        End With

PrintStatus:
        ' The default PO filter option comes from the print status of the PO transaction setup.
        With New AP_clsFramework With {.TransID = "PO"}
            .DataLoad()
            optPO.Value = .vPrintStatus
        End With
    End Sub
#End Region

#Region " Button Print "
    Private Sub Print(ByVal _iReturn As Byte)
        ' When the PO text is 12 or more characters long, the filter option is forced to 0 and the
        ' user's choice is ignored.
        If AP_POListed1.Text.Length >= 12 Then
            optPO.Value = 0
        End If

        ' The lookups save in this order, and the first one that fails stops Print before ParaFR
        ' is changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_POListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "PM"
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .CreatorID = AP_Creator1.Text
            ' AccountID and EntryID both take the PO text. RunSP sends EntryID as @POID.
            .AccountID = AP_POListed1.Text
            .ObjectID = AP_ObjListed1.Text
            .EntryID = AP_POListed1.Text

            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) sets IsReturn, so the stored procedure receives a different flag
            ' for grid than for print or pivot.
            .IsReturn = (_iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            ' optPO is sent as @iPO and optObj as @iObject.
            .iFilter = optPO.Value
            .iReport = optObj.Value

            ' The selected texts are joined in this fixed order with no separator.
            .OptionText = AP_Branch1.TextSelected _
                + AP_ObjListed1.TextSelected _
                + AP_POListed1.TextSelected _
                + AP_ItemGrpListed1.TextSelected _
                + AP_ItemListed1.TextSelected _
                + AP_ColorListed1.TextSelected _
                + AP_SizeListed1.TextSelected _
                + AP_Creator1.TextSelected
        End With

        ' A new table is created before each run so the previous result does not stay in place.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2  'Grid 
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' When rows come back the filter panel auto-hides. On an empty result it stays
                ' visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3  'Pivot
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table that the stored procedure built under the @OutputName passed
                    ' in RunSP, so RunSP must succeed first. If JS_OutputName were "A", the query
                    ' would read [zA_PM_tmpPOparent2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_PM_tmpPOparent2]"
                End With
                FR_MenuFR.PivotShow(oPivot)

            Case Else   'Print
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when a table comes back. On any exception the error message is shown,
    ''' and the method returns False.
    ''' </summary>
    Function RunSP() As Boolean
        ' False is the default result for both the exception path and a Nothing table.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPOparent"

                ' Clears the parameters so none set earlier on JS_SVR are sent with this command.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@POID", ParaFR.EntryID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)

                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iPO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            If Not DataDetail Is Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region " Event - Form "
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activation runs only for drill-down. Ordinary activations leave the filters as the user
        ' set them.
        If Not ParaFR.IsThrilldown Then Exit Sub

        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' Drill-down uses ParaFR.POID to fill the PO box, while Print writes that box's text into
        ' EntryID.
        AP_POListed1.Text = ParaFR.POID

        optPO.Value = ParaFR.iFilter
        optObj.Value = ParaFR.iReport
        ' The flag is cleared before Print so that later activations do not run the report again.
        ParaFR.IsThrilldown = False

        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_POListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "PO"
            .FilterID = "PO"
            ' The Except text is passed to the PO lookup as written.
            .Except = "(IsParent=0)"
        End With

        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"

            .Except = "(IsVendor=1)"
        End With

        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With

        With AP_ColorListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLIC"
            .FilterID = "CLIC"
            ' Color and size lookups are hidden when the setup turns them off, but Print still
            ' calls their DataSave.
            AP_ColorListed1.Visible = JS_SetupAP.IsColor

        End With

        With AP_SizeListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "CLIZ"
            .FilterID = "CLIZ"
            AP_SizeListed1.Visible = JS_SetupAP.IsSize

        End With

        With AP_Creator1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "ADU"
            .FilterID = "ADU"
        End With

        ' Period dates and the grid layout are ready before the print bar handlers are attached,
        ' so no click can reach Print first.
        AP_PeriodDate1.DataLoad()
        Grid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mode 1 falls to Case Else in Print and shows the report.
        Print(1)
    End Sub

    ''' <summary>
    ''' Mode 2 binds the result to the grid and sets IsReturn.
    ''' </summary>
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    ''' <summary>
    ''' Mode 3 opens the pivot on the temporary output table.
    ''' </summary>
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' A double-click on a data row opens the PO entry form for that row's OrderID. Rows with a
        ' negative handle, such as group rows, are ignored.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim oMenu As New JS_MenuAllow
                With oMenu
                    .MenuID = "PO"
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "OrderID")
                End With
                AP_Menu.MenuMdi(oMenu)
            End If
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        ' Cells without a column or with a negative row handle are not data cells and keep their
        ' default look.
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim oRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with ProgrPO at 99 or above are never highlighted.
                If oRow("ProgrPO") >= 99 Then Exit Sub
                ' DateDiff counts the days from today to DevDate. A negative count means the date
                ' has passed: a date two days ago gives -2, and that cell is colored Tomato.
                If DateDiff(DateInterval.Day, Today, CDate(oRow("DevDate")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If

        End Select
    End Sub
#End Region

End Class
