' A report form that collects a period, branch, object and entry filter, runs the
' GA_rptInvStatusPM stored procedure, and shows the result as a banded grid, a pivot or a printed
' report. Load sets up the list controls, builds the grid bands and wires the print-bar buttons.
' Each button calls Print with a mode code, and Print fills ParaFR, calls RunSP to fill
' DataDetail, and then picks the view. ParaFR is the shared state: Print writes it, RunSP sends it
' as procedure parameters, and the report and pivot paths read it afterwards. Option Compare Text
' makes string comparisons such as the Select Case on column names case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid

Public Class GA_rptInvStatusPM
    ''' <summary>
    ''' Holds the last stored-procedure result. Print replaces it before each run, and only the grid
    ''' mode binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Carries the filters from Print to RunSP and is handed whole to the report viewer. SessionID
    ''' is not set in this class, but Load and RunSP both read it.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

#Region "Form"
    ''' <summary>
    ''' Restores the saved layout for this menu, then groups the saved columns under four captioned
    ''' bands for purchase slip, invoice, difference and other info.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        '======================================================
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        '
        With dgbGrid
            ' Columns come from the data only when the saved layout defined none. The bands below
            ' look columns up by field name, so they are built only from saved columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no saved columns, every Columns("...") lookup below would find nothing, so band
        ' building is skipped and the columns are generated later from the bound data.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        '
        Dim grFrom = New JS_HeaderBand() With {
            .Caption = "Phiếu mua hàng",
            .VisibleIndex = 2
            }
        grFrom.Columns.Add(dgbGrid.Columns("VatID"))
        grFrom.Columns.Add(dgbGrid.Columns("QtyUMPI"))
        grFrom.Columns.Add(dgbGrid.Columns("BaseAmtBefVatPI"))
        grFrom.Columns.Add(dgbGrid.Columns("BaseAmtVatPI"))
        Dim grOut = New JS_HeaderBand() With {
            .Caption = "Hóa đơn",
            .VisibleIndex = 3
        }
        grOut.Columns.Add(dgbGrid.Columns("QtyUMPV"))
        grOut.Columns.Add(dgbGrid.Columns("BaseAmtBefVatPV"))
        grOut.Columns.Add(dgbGrid.Columns("BaseAmtVatPV"))
        Dim grRem = New JS_HeaderBand() With {
            .Caption = "Chênh lệch",
            .VisibleIndex = 4
        }
        grRem.Columns.Add(dgbGrid.Columns("QtyUMRM"))
        grRem.Columns.Add(dgbGrid.Columns("BaseAmtBefVatRM"))
        grRem.Columns.Add(dgbGrid.Columns("BaseAmtVatRM"))
        Dim grOther = New JS_HeaderBand() With {
            .Caption = "Thông tin khác",
            .VisibleIndex = 4
        }
        grOther.Columns.Add(dgbGrid.Columns("TransID"))
        grOther.Columns.Add(dgbGrid.Columns("iData"))
        grOther.Columns.Add(dgbGrid.Columns("InvNo"))
        grOther.Columns.Add(dgbGrid.Columns("InvSeri"))
        grOther.Columns.Add(dgbGrid.Columns("ObjectName1"))
        '   ==========================================
        dgbGrid.BandFixed.Caption = "Phiếu mua hàng"
        dgbGrid.BandScroll.Caption = "Mặt hàng"
        dgbGrid.Bands.Add(grFrom)
        dgbGrid.Bands.Add(grOut)
        dgbGrid.Bands.Add(grRem)
        dgbGrid.Bands.Add(grOther)
        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' The _iReturn value comes from the print bar: 1 prints the report, 2 shows the grid and 3
    ''' opens a pivot. Any other value falls to the print branch.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Both list controls must save their selection before their Text is read into ParaFR. A
        ' False result stops here, so nothing is run.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        '   ===============================
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjListed1.Text
            .EntryID = txtEntryID.Text
            '
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends @IsReturn as True. For example, Print(2) sends True, while
            ' Print(1) and Print(3) send False.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = optPrint.ValueOpt
            .iReport = 0
            .IsChecked = optPrint.IsChecked
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected
        End With
        '   ===============================================
        DataDetail = New DataTable
        ' RunSP shows the error and returns False, so a failed query ends here with no view
        ' shown.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2 '   View grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows come back, the filter panel auto-hides to give the grid room. An empty
                ' result keeps the panel visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3  '   Pivot
                Dim pivot As New FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, with "_frm" swapped for
                    ' "_rpt". A name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the temp table whose name is built from JS_OutputName. RunSP passes
                    ' the same value as @OutputName, so the pivot sees the rows that run produced.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvStatusPM2]"
                End With
                MenuFR.PivotShow(pivot)
            Case Else '   Print
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

#Region "Ultility: SQL 2008"
    ''' <summary>
    ''' Returns True only when the procedure returned a table. Any exception is shown in a message
    ''' box, and the function returns False without rethrowing.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bRet As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvStatusPM"
                ' Clears the parameter list so parameters from an earlier command on JS_SVR are
                ' not sent with this call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@EntryID", ParaFR.EntryID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The procedure's remain flag is fed from optPrint.IsChecked through
                ' ParaFR.IsChecked.
                .SqlParaAdd("@IsRemain", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                '   ===================================
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then bRet = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRet
    End Function
#End Region

#Region "Handle"
    ''' <summary>
    ''' Configures the branch list and the object list before Grid and the print-bar handlers, so
    ''' the first Print already has working list controls.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        '   ==============================================
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' Excludes rows matching IsCustomer=1 from the object list.
            .Listed.Except = "(IsCustomer=1)"
        End With
        '   ==============================================
        AP_PeriodDate1.DataLoad()
        txtEntryID.Text = ""
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
        ' With the dual setup flag on, the data selector starts at 2. Otherwise it keeps its own
        ' default.
        If JS_Common.SetupAP.IsDual Then AP_iData1.Value = 2
        ' The period is editable only when optPrint is at option 2. The TextChanged handler below
        ' also sets this flag, and whichever fires last decides it.
        AP_PeriodDate1.Enabled = optPrint.ValueOpt = 2
    End Sub

    Private Sub txtEntryID_TextChanged(sender As Object, e As EventArgs) Handles txtEntryID.TextChanged
        ' An empty entry, "%" or "*" means no specific entry, so the dates stay editable. Any
        ' other text disables them.
        If {"", "%", "*"}.Contains(txtEntryID.Text) Then AP_PeriodDate1.Enabled = True Else AP_PeriodDate1.Enabled = False
    End Sub

    Private Sub optPrint_ValueChanged(Sender As Object, e As EventArgs) Handles optPrint.ValueChanged
        AP_PeriodDate1.Enabled = optPrint.ValueOpt = 2
    End Sub
    Private Sub ClickPrint(sender As System.Object, e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As System.Object, e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Handles a double-click on a data row by opening that row's document, with TransID as the
    ''' menu and DocumentID as the entry. Group rows have negative handles and are ignored.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim menu As New JS_MenuAllow
                With menu
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP_Menu.MenuMdi(menu)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paints the three difference cells tomato when any of the difference values is non-zero. A
    ''' row whose three differences are all zero keeps its default colours.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "QtyUMRM", "BaseAmtBefVatRM", "BaseAmtVatRM"
                With dgbGrid.GetDataRow(e.RowHandle)
                    If .Item("QtyUMRM") = 0 AndAlso .Item("BaseAmtBefVatRM") = 0 AndAlso .Item("BaseAmtVatRM") = 0 Then Exit Sub
                End With
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub

#End Region 'Xử ký form

End Class
