' Builds an assessment report from user-chosen filters. Me_Load configures four list pickers and a
' period picker, and each print-bar button then calls Print with a mode code. Print saves the
' pickers, copies their selections into ParaFR and runs the OM_rptAssessment stored procedure
' through RunSP. It then shows the rows in a read-only grid, opens a pivot over a temporary output
' table, or passes ParaFR to the report viewer. CustomDrawCell colours overdue rows in the grid.
Option Compare Text

Imports Welvotro.Libs

Public Class OM_rptAssessment
    ''' <summary>
    ''' Holds the rows returned by RunSP; Print replaces it with an empty table before each run.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Carries every report parameter to the procedure and the viewers; its SessionID is read in
    ''' this class but never assigned here.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvGrid
            .Layout()
        End With
        With dgvGrid
            ' Columns are auto-created only when the saved layout restored none, so a stored
            ' layout keeps its own column set.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub
    ''' <summary>
    ''' iReturn 2 shows the grid, 3 shows the pivot, and any other value (the print button passes 1)
    ''' shows the printed report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The pickers are saved in this order, and the first one that fails stops the run before
        ' any query.
        If AP_Branch1.DataSave() = False Then
            Exit Sub
        End If
        If AP_ObjListed1.DataSave() = False Then
            Exit Sub
        End If
        If AP_ItemGrpListed1.DataSave() = False Then
            Exit Sub
        End If
        If AP_ItemListed1.DataSave() = False Then
            Exit Sub
        End If

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .ObjectID = AP_ObjListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends @IsReturn as True.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iReport = optUM.Value
            ' The four selection captions are joined in picker order with no separator.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With
        DataDetail = New DataTable
        ' RunSP also reports failure for any exception, after showing its message, so no error is
        ' raised here.
        If RunSP() = False Then
            Exit Sub
        End If
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgvGrid.ExpandAllGroups()
                XtraTabControl1.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgvGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim aPivot As New FR.FR_clsPivot
                With aPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Takes the file name from the form name; for example, "OM_frmAssessment"
                    ' becomes "OM_rptAssessment".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Uses the same JS_OutputName value that RunSP passes as @OutputName; for
                    ' example, "A1" reads [zA1_OM_tmpAssessment2].
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_OM_tmpAssessment2]"
                End With
                FR.FR_MenuFR.PivotShow(aPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True whenever ReturnDataTable gives a table, even an empty one; exceptions are shown
    ''' and turned into False.
    ''' </summary>
    Function RunSP() As Boolean
        Dim isOK = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "OM_rptAssessment"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                ' The unit option chosen in optUM travels as @iUM.
                .SqlParaAdd("@iUM", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then
                isOK = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return isOK
    End Function

#Region "Control"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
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
            .Listed.Except = "(IsVendor=1)"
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
        ' The period picker is loaded before the grid layout is applied.
        AP_PeriodDate1.DataLoad()
        IniGrid()
    End Sub
#End Region

#Region "Button"
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
#End Region

    Private Sub dgvGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvGrid.CustomDrawCell
        If e.Column Is Nothing Then
            Exit Sub
        End If
        ' Skips group and other special rows, which have negative handles and no data row.
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        ' Option Compare Text makes these column-name matches case-insensitive.
        Select Case e.Column.Name
            Case "DevDate", "QtyUM1RM", "QtyUM2RM"
                Dim aRow = dgvGrid.GetDataRow(e.RowHandle)
                ' Rows at 99 progress or more are never highlighted. Otherwise a DevDate of
                ' yesterday gives a DateDiff of -1 and paints the three columns Tomato.
                If aRow("ProgPer") >= 99 Then
                    Return
                End If
                If DateDiff(DateInterval.Day, Today, CDate(aRow("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
