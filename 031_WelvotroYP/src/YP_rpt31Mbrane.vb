' Gathers filter choices from six list pickers, a period control and a shift option, runs the
' stored procedure YP_rpt31Mbrane with them, and shows the result in one of three ways. The print
' bar's three buttons each call Print with a mode number, and Print fills the shared ParaFR, which
' RunSP then reads to build the procedure's parameters. Me_Load must run first: it configures the
' pickers, the dates and the grid layout, and it wires the buttons.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class YP_rpt31Mbrane : Inherits JS_Form
    ''' <summary>
    ''' Holds the table from the last RunSP call; Print replaces it with an empty table before each
    ''' run.
    ''' </summary>
    Private Property DataRpt As New DataTable
    Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Makes the grid fill its area and loads the saved band layout keyed by the menu ID.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        Dim aBand As New JS_BandLayout
        With aBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        aBand = Nothing

        With dgbGrid
            ' Columns are generated from the data source only when the layout added none, so a
            ' loaded layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn picks the output: 2 binds the grid, 3 opens a pivot, and any other value opens the
    ''' report viewer.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        ' The first picker whose DataSave is False stops Print before ParaFR is touched or the
        ' procedure runs.
        If AP_DepartListed1.DataSave = False Then Exit Sub
        If AP_CateListed1.DataSave = False Then Exit Sub
        If AP_Model1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_MacListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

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

            ' True only in grid mode, so Print(2) sends @IsReturn True while Print(1) and Print(3)
            ' send False.
            .IsReturn = iReturn = 2

            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The selected texts are joined in picker order with no separator added.
            .OptionText = AP_DepartListed1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected +
                AP_ProdLine1.TextSelected + AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected
        End With
        DataRpt = New DataTable
        ' If RunSP fails, no report is shown and the grid keeps its earlier data source.
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case = 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open.
                If dgbGrid.RowCount > 0 Then
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If

            Case = 3
                Dim aPara As New FR_clsPivot
                With aPara
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text

                    ' Turns a form name such as "YP_frm31Mbrane" into "YP_rpt31Mbrane"; a name
                    ' without "_frm" is left unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Uses the same JS_OutputName that RunSP passes as @OutputName; for "ABC" the
                    ' query reads [zABC_YP_tmp31Mbrane].
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_YP_tmp31Mbrane]"
                End With
                FR_MenuFR.PivotShow(aPara)

            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Mbrane"

                ' Clearing first means only the eleven parameters added below are sent.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                DataRpt = .ReturnDataTable
            End With

            ' On an error a message is shown and RunSP stays False. A returned Nothing also counts
            ' as a failure.
            If DataRpt IsNot Nothing Then RunSP = True

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Gives each picker the session, menu, a list and filter code, and an Except condition;
    ''' machines must also have IsCap=1, and items are limited to iItem 7 or 8.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID

            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID

            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID

            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad so the end date starts at today, whatever DataLoad put there.
        AP_PeriodDate1.Date2 = Today
        IniGrid()

        ' Each handler only chooses a mode number for Print.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Skips cells without a column and rows with negative handles. It always shades QtyUM1 and
    ''' paints DevDate red when that date is before today. For example, if today is the 10th, a
    ''' DevDate of the 8th gives DateDiff -2 and is painted, while the 10th gives 0 and is not.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow

            Case "DevDate"
                If DateDiff(DateInterval.Day, Today, CDate(e.CellValue)) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
