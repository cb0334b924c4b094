' Collects branch, department, employee and date-range filters, runs the YP_rpt39Weave stored
' procedure and shows the result as a report, a banded grid or a pivot. Me_Load sets up the filter
' pickers and wires the print bar's three buttons to Print with mode 1, 2 or 3. Print checks the
' pickers and copies their values into ParaFR. It then calls RunSP to fill DataRpt and dispatches
' on the mode only if that succeeds.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.HR
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.ComponentModel

Public Class YP_rpt39Weave
    ''' <summary>
    ''' Shared by Print and RunSP: Print resets it, RunSP replaces it with the procedure's result,
    ''' and grid mode binds it.
    ''' </summary>
    Private Property DataRpt As New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    ''' <summary>
    ''' The saved band layout keyed "YP39W" is applied first, so auto-populating can depend on
    ''' whether that layout produced columns.
    ''' </summary>
    Private Sub IniGrid()
        With dgcGrid
            .Dock = DockStyle.Fill
            Dim BandLayout As New Welvotro.Libs.JS_BandLayout
            With BandLayout
                .GridID = "YP39W"
                .BandGrid = dgbGrid
                .Layout()
            End With

            With dgbGrid
                ' With zero columns after the layout, the grid builds columns from DataRpt when it
                ' is bound; otherwise the saved columns are kept.
                .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
                .OptionsBehavior.ReadOnly = True
            End With
        End With
    End Sub

    ''' <summary>
    ''' iReturn 2 shows the grid, 3 opens the pivot, and any other value, such as 1 from ClickPrint,
    ''' opens the report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' If any picker's DataSave returns False, Print stops before ParaFR or DataRpt is touched.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_Depart1.DataSave() = False Then Exit Sub
        If AP_EmpList1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            ' True only in grid mode; RunSP sends it as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The selected texts are joined with no separator.
            .OptionText = AP_Branch1.TextSelected + AP_Depart1.TextSelected + AP_EmpList1.TextSelected
        End With

        DataRpt = New DataTable
        ' On failure Print stops after the error is shown, and DataRpt stays an empty table.
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' An empty result leaves the filter panel visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3 'Pivot
                Dim oData As New FR_clsPivot
                With oData
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form named "YP_frm39" gives "YP_rpt39"; a name without "_frm" is used
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp39Weave]"
                End With
                FR_MenuFR.PivotShow(oData)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable yields a table. Any exception is shown in a message
    ''' box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt39Weave"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' MenuID must have at least three characters, or Substring throws and the Catch
                ' returns False.
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With

            If DataRpt IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Must run before any button click, since it sets each picker's list and adds the print bar
    ''' handlers.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            ' Limits the employee list to rows where IsQuited is 0.
            .Listed.Except = "(IsQuited=0)"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        With JS_PrintBar1
            AddHandler .ClickPrint, AddressOf ClickPrint
            AddHandler .ClickGrid, AddressOf ClickGrid
            AddHandler .ClickPivot, AddressOf ClickPivot
        End With
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Only data rows of columns named WorkHour or SalaAmt are tinted; negative row handles, such
    ''' as group rows, are skipped.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim sColName As String = e.Column.Name
        Select Case sColName
            Case "WorkHour", "SalaAmt"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
                Exit Select
        End Select
    End Sub
End Class
