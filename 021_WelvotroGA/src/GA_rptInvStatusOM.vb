' A report form that gathers filter values (branch, object list, entry ID, period dates, print
' option), copies them into ParaFR, runs the GA_rptInvStatusOM stored procedure and shows the
' result as a printed report, a banded grid or a pivot. Me_Load sets up the list controls and
' hooks the three print-bar buttons, and each button calls Print with a mode number. Print must
' fill ParaFR before it calls RunSP, because RunSP reads every parameter from ParaFR. In the grid,
' difference cells are highlighted and a double-click opens the source document. Option Compare
' Text makes string comparisons with = and Select Case case-insensitive.
Option Compare Text
#Region " Imports "
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO.File
Imports System.Type
Imports System.GC
Imports System.Math
Imports System.Array
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.AP.AP_Function
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports System.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraCharts
#End Region
Public Class GA_rptInvStatusOM
    Inherits JS_Form
    ''' <summary>
    ''' Holds the result of the latest procedure run. Print replaces it on each run, and only grid
    ''' mode binds it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared parameter bag. Print writes it and RunSP reads it. SessionID is never assigned in
    ''' this class, so Me_Load and RunSP use whatever value it already holds.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#Region " Properties "
#End Region
#Region " Private Functions "
    ''' <summary>
    ''' Applies the saved banded layout for this menu, then groups the existing columns into bands
    ''' by field name.
    ''' </summary>
    Private Sub Grid()
        'Begin Init Grid 
        dgcGrid.Dock = DockStyle.Fill
        '- Grid
        Dim GridLayout As New JS_BandedLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-populated only when the layout defined none, so a saved layout is
            ' not replaced by columns taken from the data.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(dgbGrid.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band setup below looks columns up by name, so it is skipped when the layout has no
        ' columns yet.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Bands: goods received for processing, invoice, difference, and other info. The fixed
        ' band reuses the first caption and the scrolling band is for products.
        Dim bandA As New JS_HeaderBand
        bandA.Caption = "Phiếu nhập GC"
        bandA.VisibleIndex = 2
        bandA.Columns.Add(dgbGrid.Columns("VatID"))
        bandA.Columns.Add(dgbGrid.Columns("QtyUMOF"))
        bandA.Columns.Add(dgbGrid.Columns("BaseAmtBefVatOF"))
        bandA.Columns.Add(dgbGrid.Columns("BaseAmtVatOF"))

        Dim bandD As New JS_HeaderBand
        bandD.Caption = "Hóa đơn"
        bandD.VisibleIndex = 3
        bandD.Columns.Add(dgbGrid.Columns("QtyUMOV"))
        bandD.Columns.Add(dgbGrid.Columns("BaseAmtBefVatOV"))
        bandD.Columns.Add(dgbGrid.Columns("BaseAmtVatOV"))

        Dim bandE As New JS_HeaderBand
        bandE.Caption = "Chênh lệch"
        bandE.VisibleIndex = 4
        bandE.Columns.Add(dgbGrid.Columns("QtyUMRM"))
        bandE.Columns.Add(dgbGrid.Columns("BaseAmtBefVatRM"))
        bandE.Columns.Add(dgbGrid.Columns("BaseAmtVatRM"))

        Dim bandF As New JS_HeaderBand
        bandF.Caption = "Thông tin khác"
        bandF.VisibleIndex = 4
        bandF.Columns.Add(dgbGrid.Columns("TransID"))
        bandF.Columns.Add(dgbGrid.Columns("iData"))
        bandF.Columns.Add(dgbGrid.Columns("InvNo"))
        bandF.Columns.Add(dgbGrid.Columns("InvSeri"))
        bandF.Columns.Add(dgbGrid.Columns("ObjectName1"))

        dgbGrid.BandFixed.Caption = "Phiếu nhập GC"
        dgbGrid.BandScroll.Caption = "Sản phẩm"

        dgbGrid.Bands.Add(bandA)
        dgbGrid.Bands.Add(bandD)
        dgbGrid.Bands.Add(bandE)
        dgbGrid.Bands.Add(bandF)
        dgbGrid.BestFitColumns()

    End Sub
    ''' <summary>
    ''' Mode 1 prints, 2 fills the grid, 3 opens a pivot. Any other value falls through to the
    ''' printed report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte) ' 1: Printing; 2: Grid; 3: Pivot 
        ' If either list control's DataSave returns False, nothing runs and ParaFR is left
        ' unchanged.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjListed1.Text
            .EntryID = txtEntryID.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends @IsReturn as True to the procedure.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = optPrint.ValueOpt
            .iReport = 0
            .IsChecked = optPrint.IsChecked
            ' The two selected texts are joined with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected
        End With
        ' The table is reset first. If RunSP then fails, it stays as an empty table and Print
        ' exits.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back and stays visible when the
                ' result is empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Strings.Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot queries a table named from JS_OutputName, the same value sent to
                    ' the procedure as @OutputName, instead of using DataDetail. The two names
                    ' must match.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_GA_tmpInvStatusOM2]"
                End With
                MenuFR.PivotShow(oPivot)

            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
#End Region
#Region " Me Region "
    ''' <summary>
    ''' Returns False if the procedure throws (the error is shown) or returns Nothing. Callers then
    ''' stop.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvStatusOM"
                .SqlParaClear()
                ' Every parameter comes from ParaFR, so callers fill it first. @IsRemain takes the
                ' print option's IsChecked.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@EntryID", ParaFR.EntryID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsRemain", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Only Nothing counts as failure. An empty table returns True.
            If Not DataDetail Is Nothing Then bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            ' Both list controls take the session and menu IDs, plus list and filter codes, before
            ' any filter is used.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
        End With
        AP_PeriodDate1.DataLoad()
        txtEntryID.Text = ""
        ' Grid runs before any data is bound, so it only builds bands when a saved layout already
        ' has columns.
        Call Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
        ' When the setup is dual, iData defaults to 2.
        If JS_Common.SetupAP.IsDual Then AP_iData1.Value = 2
        ' Period dates are enabled only for print option 2.
        AP_PeriodDate1.Enabled = (optPrint.ValueOpt = 2)
    End Sub
    ''' <summary>
    ''' Period dates are enabled when the entry ID is empty, "%" or "*", and disabled otherwise.
    ''' optPrint_ValueChanged sets the same property by a different rule, so whichever event fired
    ''' last decides.
    ''' </summary>
    Private Sub txtEntryID_TextChanged(sender As Object, e As EventArgs) Handles txtEntryID.TextChanged
        If New String() {"", "%", "*"}.Contains(txtEntryID.Text) Then
            AP_PeriodDate1.Enabled = True
        Else
            AP_PeriodDate1.Enabled = False
        End If
    End Sub
    Private Sub optPrint_ValueChanged(Sender As Object, e As EventArgs) Handles optPrint.ValueChanged
        AP_PeriodDate1.Enabled = (optPrint.ValueOpt = 2)
    End Sub
#End Region
#Region " ClickMenu "
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub
#End Region
#Region " Grid "
    ''' <summary>
    ''' A double-click on a data row (handle 0 or more, so group rows are excluded) opens that row's
    ''' document. TransID is used as the menu ID and DocumentID as the entry ID. The local MenuAllow
    ''' hides the form's own MenuAllow.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(MenuAllow)
        End If
    End Sub
    ''' <summary>
    ''' Only the three difference columns are painted. Their cells turn tomato when any one of the
    ''' three values in the row is nonzero. For example, QtyUMRM 0, BaseAmtBefVatRM 0 and
    ''' BaseAmtVatRM 5 colours all three cells, while three zeros leave them unchanged.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "QtyUMRM", "BaseAmtBefVatRM", "BaseAmtVatRM"
                Dim row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If row("QtyUMRM") = 0 AndAlso row("BaseAmtBefVatRM") = 0 AndAlso row("BaseAmtVatRM") = 0 Then Exit Sub
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub
#End Region

End Class
