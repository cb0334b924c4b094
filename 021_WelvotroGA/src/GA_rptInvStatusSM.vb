' Report form for comparing sales slips and invoices. It gathers filters from the branch,
' customer, period, entry-ID and print-option controls into ParaFR, then runs the
' GA_rptInvStatusSM procedure into DataDetail. The result goes to one of three places, depending
' on the print-bar button: a printed report, the banded grid on this form, or a pivot view. Grid
' arranges the columns into bands once, at load. The grid handlers then open a row's transaction
' on double-click and highlight rows whose difference columns are not all zero.
Option Compare Text
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class GA_rptInvStatusSM
    Inherits JS_Form
    ''' <summary>
    ''' Holds the latest procedure result and is replaced on every run. It is the grid's data source
    ''' only after a grid run.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Applies the layout saved for this menu. Bands are built only when that layout already
    ''' supplies columns; otherwise columns are generated from the first bound table and stay
    ''' unbanded.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim objLayout As New JS_BandedLayout
        With objLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' With no saved columns, the grid builds them from whatever table is bound later.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim objBand1 As New JS_HeaderBand
        With objBand1
            .Caption = "Phiếu bán hàng"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("VatID"))
            .Columns.Add(dgbGrid.Columns("QtyUMSI"))
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVatSI"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVatSI"))
        End With

        Dim objBand2 As New JS_HeaderBand
        With objBand2
            .Caption = "Hóa đơn"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("QtyUMSV"))
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVatSV"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVatSV"))
        End With

        Dim objBand3 As New JS_HeaderBand
        With objBand3
            .Caption = "Chênh lệch"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("QtyUMRM"))
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVatRM"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVatRM"))
        End With

        Dim objBand4 As New JS_HeaderBand
        With objBand4
            .Caption = "Thông tin khác"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("TransID"))
            .Columns.Add(dgbGrid.Columns("iData"))
            .Columns.Add(dgbGrid.Columns("InvNo"))
            .Columns.Add(dgbGrid.Columns("InvSeri"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        ' The two built-in bands are renamed, and the four custom bands are appended after them in
        ' Add order.
        dgbGrid.BandFixed.Caption = "Phiếu bán hàng"
        dgbGrid.BandScroll.Caption = "Mặt hàng"
        dgbGrid.Bands.Add(objBand1)
        dgbGrid.Bands.Add(objBand2)
        dgbGrid.Bands.Add(objBand3)
        dgbGrid.Bands.Add(objBand4)
        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' _iReturn selects the output: 2 shows the grid, 3 opens the pivot, and any other value (the
    ''' print button passes 1) shows the report. If either the branch or customer selection fails
    ''' DataSave, nothing runs.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_ObjListed1.DataSave() Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjListed1.Text
            .EntryID = txtEntryID.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid run, so the procedure receives @IsReturn = 1 for the grid and
            ' 0 for print and pivot.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = optPrint.ValueOpt
            .iReport = 0
            .IsChecked = optPrint.IsChecked
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected
        End With

        '----------------- Run SP ---------------
        DataDetail = New DataTable
        ' If RunSP fails, the table stays empty and nothing is shown.
        If Not RunSP() Then Exit Sub
        '----------------- End SP  -----------
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides once rows are shown, and stays open on an empty
                ' result so the filters can be changed right away.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3
                Dim objPvt As New FR_clsPivot
                With objPvt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Under Option Compare Text, this replacement ignores case; for example, a
                    ' name like "XX_frmYY" becomes "XX_rptYY".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table named from JS_OutputName, which RunSP also passes as
                    ' @OutputName. For example, an output name of "A1" gives
                    ' [zA1_GA_tmpInvStatusSM2]. Both must use the same value for the pivot to see
                    ' this run's data.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvStatusSM2]"
                End With
                MenuFR.PivotShow(objPvt)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Runs the report procedure with the filters in ParaFR. Returns False when it throws, after
    ''' the error is shown to the user, or when it returns Nothing. An empty table still counts as
    ''' success.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bResult As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvStatusSM"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@EntryID", ParaFR.EntryID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The procedure's @IsRemain flag takes its value from the print option's check
                ' box, not from a separate control.
                .SqlParaAdd("@IsRemain", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A Nothing result leaves bResult False, so Print exits before showing anything.
            If Not DataDetail Is Nothing Then
                bResult = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bResult
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1.Listed 'Liệt kê Ap_Branch
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_ObjListed1.Listed 'Liệt kê đối tượng
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsCustomer=1)"
        End With
        ' Loads the period control's dates before the enable rules below are applied to it.
        AP_PeriodDate1.DataLoad()
        txtEntryID.Text = ""
        Grid()
        '----------- JS_Print-Grid-Pivot -------------
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

        ' In dual mode, the data selector starts at 2 rather than its own default.
        If JS_Common.SetupAP.IsDual Then AP_iData1.Value = 2
        ' Sets the starting enable state. After that, the handlers for optPrint and txtEntryID
        ' each overwrite it, so whichever event fired last decides.
        AP_PeriodDate1.Enabled = (optPrint.ValueOpt = 2)
    End Sub

    Private Sub txtEntryID_TextChanged(sender As Object, e As EventArgs) Handles txtEntryID.TextChanged
        ' An empty entry ID, "%" or "*" means no single entry, so the date range is used. The
        ' array match is exact, so values like " %" or "**" disable the dates.
        If New String() {"", "%", "*"}.Contains(txtEntryID.Text) Then
            AP_PeriodDate1.Enabled = True
        Else
            AP_PeriodDate1.Enabled = False
        End If
    End Sub

    Private Sub optPrint_ValueChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles optPrint.ValueChanged
        ' Re-enables the period only for print option 2, and overrides any state that
        ' txtEntryID_TextChanged set.
        AP_PeriodDate1.Enabled = (optPrint.ValueOpt = 2)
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

    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on double-clicks. A negative handle means a group row or another non-data row,
        ' which has no transaction to open.
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Exit Sub
            Dim objMenu As New JS_MenuAllow
            With objMenu
                ' TransID picks the menu to open and DocumentID the entry. DocumentID is read from
                ' the row data even though no band shows it.
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(objMenu)
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ' Field names are matched without regard to case under Option Compare Text.
        Select Case e.Column.FieldName
            ' Highlighting applies only to the three difference columns, matched by field name.
            ' Binding a column to another field in the layout silently turns it off.
            Case "QtyUMRM", "BaseAmtBefVatRM", "BaseAmtVatRM"
                Dim dr = dgbGrid.GetDataRow(e.RowHandle)
                ' The test covers the whole row, so all three difference cells share one color.
                ' For example, 0, 0 and 5000 colors all three cells, while 0, 0 and 0 keeps the
                ' default look.
                If dr("QtyUMRM") = 0 AndAlso dr("BaseAmtBefVatRM") = 0 AndAlso dr("BaseAmtVatRM") = 0 Then Exit Sub
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub

End Class
