' Runs a filtered report and shows the result as a banded grid, a pivot or a printed report. On
' load, each picker is bound to its list and filter, the period is loaded, and the grid bands are
' laid out. Print validates the pickers in a fixed order and copies their values into ParaFR.
' RunSP sends ParaFR to a stored procedure and puts the returned rows in DataDetail. The grid,
' pivot and report then read those values. Activation can replay a drill-down, and double-clicking
' a row opens the entry behind it.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars
Imports System.Data
Public Class MM_rptMPclosed
    ''' <summary>
    ''' RunSP replaces this table on each run, and the grid branch of Print binds it. A failed run
    ''' leaves the grid bound to the previous table.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Print fills this and RunSP reads it. When IsThrilldown is set, Me_Activated takes its dates,
    ''' IDs and filter as preset values.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#Region "[ SUB FUNCTION ]"
    ''' <summary>
    ''' JS_BandedLayout first restores the layout saved under the menu ID. The two unit bands are
    ''' built only if that layout supplied columns, because each band looks columns up by field
    ''' name.
    ''' </summary>
    Private Sub Banded()
        dgcDetail.Dock = DockStyle.Fill
        Dim CLS As New JS_BandedLayout
        With CLS
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbDetail
            .Layout()
        End With

        With dgbDetail
            ' Columns are auto-populated only when the restored layout gave none. In that case the
            ' method stops at the next check, and binding the data supplies the columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbDetail.Columns.Count <= 0 Then Exit Sub

        ' The unit-1 fields and ImplPer are grouped into a band at visible index 3. Head2 groups
        ' the unit-2 fields at index 4.
        Dim Head1 As New JS_HeaderBand
        With Head1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbDetail.Columns("UM1Name"))
            .Columns.Add(dgbDetail.Columns("QtyUM1RQ"))
            .Columns.Add(dgbDetail.Columns("QtyUM1BA"))
            .Columns.Add(dgbDetail.Columns("QtyUM1PM"))
            .Columns.Add(dgbDetail.Columns("QtyUM1MF"))
            .Columns.Add(dgbDetail.Columns("QtyUM1MM"))
            .Columns.Add(dgbDetail.Columns("QtyUM1RD"))
            .Columns.Add(dgbDetail.Columns("ImplPer"))
        End With

        Dim Head2 As New JS_HeaderBand
        With Head2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbDetail.Columns("UM2Name"))
            .Columns.Add(dgbDetail.Columns("QtyUM2RQ"))
            .Columns.Add(dgbDetail.Columns("QtyUM2BA"))
            .Columns.Add(dgbDetail.Columns("QtyUM2PM"))
            .Columns.Add(dgbDetail.Columns("QtyUM2MF"))
            .Columns.Add(dgbDetail.Columns("QtyUM2MM"))
            .Columns.Add(dgbDetail.Columns("QtyUM2RD"))
        End With

        dgbDetail.BandFixed.Caption = "Kế hoạch triển khai"
        dgbDetail.BandScroll.Caption = "Mặt hàng triển khai"

        With dgbDetail
            .Bands.Add(Head1)
            .Bands.Add(Head2)
            .BestFitColumns()
        End With
    End Sub

    ''' <summary>
    ''' _iReturn selects the output: 2 shows the grid, 3 shows the pivot, and any other value prints
    ''' the report. The print button passes 1.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' When the plan text is at least 12 characters, the filter option is forced to 0, whatever
        ' the user chose.
        If AP_MPListed1.Text.Length >= 12 Then
            optMP.Value = 0
        End If

        ' Each picker's DataSave must succeed before the next is checked. The first failure leaves
        ' the sub before ParaFR is changed.
        If AP_Branch1.DataSave() = False Then
            Return
        End If

        If AP_SOListed1.DataSave() = False Then
            Return
        End If

        '--- Kế hoạch triển khai 
        If AP_MPListed1.DataSave() = False Then
            Exit Sub
        End If

        If AP_ItemRoot1.DataSave() = False Then
            Return
        End If

        '--- Người Lập kế hoạch 
        If AP_Creator1.DataSave() = False Then
            Exit Sub
        End If

        ' BranchID is left blank; the branch scope goes through IsBranch instead. OptionText joins
        ' the selected text of the pickers in the order branch, SO, plan, creator, item.
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            '================
            .SOID = AP_SOListed1.Text
            .POID = AP_MPListed1.Text
            .CreatorID = AP_Creator1.Text
            .ProductID = AP_ItemRoot1.Text
            '================
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid output.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMP.Value
            .OptionText = AP_Branch1.TextSelected & _
                          AP_SOListed1.TextSelected & _
                          AP_MPListed1.TextSelected & _
                          AP_Creator1.TextSelected & _
                          AP_ItemRoot1.TextSelected
        End With

        DataDetail = New DataTable
        If RunSP() = False Then
            Exit Sub
        End If

        Select Case _iReturn
            Case 2  '--- Grid
                dgcDetail.DataSource = DataDetail
                dgbDetail.ExpandAllGroups()
                dgbDetail.BestFitColumns()
                tabDetail.SelectedTabPage = pageDetail
                ' If rows came back, the filter panel auto-hides. If the result is empty, it stays
                ' visible so the filters can be changed.
                If dgbDetail.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3 '--- Pivot
                ' The pivot reads a table named after JS_OutputName, the same value RunSP passes
                ' as @OutputName. It therefore depends on the RunSP call just made.
                Dim SQLcmd = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMPclosed]"
                Dim CLSpv As New FR_clsPivot
                With CLSpv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is taken from the form name with "_frm" turned into
                    ' "_rpt". For example, "XX_frmY" becomes "XX_rptY", and a name without "_frm"
                    ' stays unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = SQLcmd
                End With
                MenuFR.PivotShow(CLSpv)

            Case Else '--- Print
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when a table came back; any exception is shown to the user and yields
    ''' False.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' The parameters map from ParaFR as follows: POID goes as @MPID, ProductID as @RItemID and
        ' iFilter as @iMP.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMPclosed"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.POID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                '================
                .SqlParaAdd("@iMP", ParaFR.iFilter)
                '================
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                '================
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable
            End With
            ' If no table comes back, the result is False and no message is shown.
            If DataDetail IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "[ LOAD DATA ]"

    ''' <summary>
    ''' This replays a drill-down only when IsThrilldown is set. The flag is cleared before
    ''' Print(2), so later activations do not rerun the report. "&lt;Listed&gt;" in the SO and plan
    ''' IDs becomes the wildcard "%".
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = False Then Return
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = Replace(ParaFR.SOID, "<Listed>", "%")
        AP_MPListed1.Text = Replace(ParaFR.MOID, "<Listed>", "%")
        optMP.Value = ParaFR.iFilter
        ParaFR.IsThrilldown = False
        Print(2)
    End Sub

    ''' <summary>
    ''' Every picker gets the session and menu IDs plus its own list and filter codes. Except limits
    ''' SO to rows with IsParent=0 and items to iItem 7 or 8. Banded runs last, after the period is
    ''' loaded.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            .Listed.Except = "(IsParent=0)"
        End With

        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        With AP_ItemRoot1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        AP_PeriodDate1.DataLoad()
        Banded()
    End Sub

#End Region

#Region "[ BAR EVENT]"

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

#End Region

#Region "[ MENU ]"

    Private Sub dgvGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbDetail.RowCellClick
        ' Only a double-click on a data row opens an entry; negative row handles are skipped.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim MenuCls2 As New JS_MenuAllow
                With MenuCls2
                    ' A click in the SOID column opens the SO entry for that row. A click in any
                    ' other column opens the MP entry for the row's MPID.
                    If e.Column.FieldName.Equals("SOID") Then
                        .MenuID = "SO"
                        .EntryID = dgbDetail.GetRowCellValue(e.RowHandle, "SOID")
                    Else
                        .MenuID = "MP"
                        .EntryID = dgbDetail.GetRowCellValue(e.RowHandle, "MPID")
                    End If
                End With
                AP_Menu.MenuMdi(MenuCls2)
            End If
        End If
    End Sub
#End Region

End Class
