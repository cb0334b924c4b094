' Builds a report from a stored procedure, filtered by the picker selections, the period and the
' shift, and shows it as a printed report, an in-form grid or a pivot. The three print-bar buttons
' wired in the load handler each call Print with a mode number. Print checks every picker, copies
' the selections into ParaFR, and then RunSP sends those values to the stored procedure and fills
' DataRpt. ParaFR and DataRpt are the state shared between these steps, and the load handler must
' set up the pickers before Print can use them.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.AP
Imports Welvotro.Libs
Public Class YP_rpt31Coated

    ''' <summary>
    ''' Holds the latest stored-procedure result. Print replaces it with an empty table before each
    ''' run, and grid mode binds it directly.
    ''' </summary>
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim rbl As New JS_BandLayout
        With rbl
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        ' Columns are generated from the data only when the saved band layout supplied none.
        ' Otherwise the layout's columns are kept.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
    End Sub

    Private Sub Print(ByVal iReturn As Byte)

        ' Each picker's DataSave must be True, or printing stops silently before ParaFR is filled.
        With AP_DepartListed1
            If .DataSave = False Then Exit Sub
        End With
        With AP_CateListed1
            If .DataSave = False Then Exit Sub
        End With
        With AP_Model1
            If .DataSave = False Then Exit Sub
        End With
        With AP_ProdLine1
            If .DataSave = False Then Exit Sub
        End With
        With AP_MacListed1
            If .DataSave = False Then Exit Sub
        End With
        With AP_ItemListed1
            If .DataSave = False Then Exit Sub
        End With

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' Only grid mode 2 sets IsReturn, and RunSP also sends that value as @IsReturn.
            .IsReturn = IIf(iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0 '0:YP; 1:AP 	
            ' Joins the selected text of all six pickers, in this order, with no separator.
            .OptionText = AP_DepartListed1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected & AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub
        ' Mode 2 binds the table to the grid and auto-hides the filter dock only when rows came
        ' back. Mode 3 opens a pivot over a table named from JS_OutputName, the same value RunSP
        ' passes as @OutputName. Any other mode, such as 1 from ClickPrint, hands ParaFR to the
        ' report viewer.
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim cf As New FR.FR_clsPivot
                With cf
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file is the form name with "_frm" replaced by "_rpt". A name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp31Coated]"
                End With
                FR.FR_MenuFR.PivotShow(cf)
            Case Else

                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Coated"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only Date2 is sent, as the work date. Date1 reaches only the report and pivot.
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' Success means only that a table object came back. An empty table still returns
                ' True, and Print goes on to show it.
                DataRpt = .ReturnDataTable
            End With
            ' Any exception is shown to the user here and leaves RunSP False, so Print exits.
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD" 'Bộ phận
            .Listed.FilterID = "ADD" 'Bộ phận
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"  'Loại máy
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"  'Model
            .Listed.FilterID = "EML"
            ' Unlike the other pickers, the model filter qualifies IsLocked with the M alias.
            .Listed.Except = "(M.IsLocked=0)"
        End With
        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"  '--Nhóm máy
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"  '--Máy
            .Listed.FilterID = "EEL"
            ' The machine list is narrower than the others: unlocked rows that also have IsCap=1.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI" 'Sản phẩm
            .Listed.FilterID = "CLI" 'Sản phẩm
            .Listed.Except = "(iItem IN (7,8))" 'loại trừ bán và NVL
        End With

        ' DataLoad runs first, so setting Date2 to today afterwards overrides whatever end date it
        ' loaded.
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date2 = Today
        IniGrid()

        ' Handlers are attached after the pickers and grid are set up. Each button passes its mode
        ' number to Print.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    'In
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    'Lưới
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    'Pivot
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell

        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are group or special rows, which keep their default colours.
        If e.RowHandle < 0 Then Exit Sub
        ' QtyUM1 cells are always shaded and the method leaves. DevDate falls through to the
        ' overdue test below. Every other column is left alone.
        Select Case e.Column.FieldName
            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
                Exit Sub
            Case "DevDate"
            Case Else
                Exit Sub
        End Select
        ' DateDiff counts days from today to the cell value. A DevDate two days before today gives
        ' -2 and is painted Tomato, while today or later gives zero or more and keeps the normal
        ' colour.
        If DateDiff(DateInterval.Day, Today, e.CellValue) < 0 Then
            e.Appearance.BackColor = Color.Tomato
            e.Appearance.BackColor2 = Color.Tomato
        End If
    End Sub

End Class
