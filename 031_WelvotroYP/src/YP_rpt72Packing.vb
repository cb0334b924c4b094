' Lets the user pick a container entry, a sales order and an item, runs a stored procedure that
' fills two work tables named after the current output name, and shows them as a list grid and a
' detail grid, a report or a pivot. All three print-bar actions go through Print, which checks the
' pickers, fills ParaFR, runs RunSP and reloads the grids before branching on its mode. RunSP
' reads its filters from ParaFR, so it depends on Print having filled it first. The tab header
' "Lot" button imports an Excel file, runs UpdateLot and then refreshes the grids through the same
' Print path.
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class YP_rpt72Packing
#Region "[Constructor]"
    ''' <summary>
    ''' Holds the list rows ordered by PackNo; DataLoad replaces it, and Print resets it before each
    ''' run.
    ''' </summary>
    Private Property DataList As New DataTable
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Carries the session and filter values that the pickers, RunSP and the report or pivot
    ''' viewers read.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region
#Region "[IniGrid]"
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim oLayout As New JS_BandLayout
        With oLayout
            ' The grid IDs are MenuID plus "1" or "2", so the two grids get separate layouts.
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = Me.dgbList
            .Layout()
        End With
        With Me.dgbList
            ' If Layout left the view with no columns, the columns are built from the data source;
            ' otherwise the existing columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        dgcDetail.Dock = DockStyle.Fill
        Dim oLayout2 As New JS_BandLayout
        With oLayout2
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = Me.dgbDetail
            .Layout()
        End With
        With Me.dgbDetail
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With Me.AP_ucCont1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SSCN"
            .Listed.FilterID = "SSCN"
            .Listed.Except = "(IsClosed=0)"
            .Listed.IsMultiSelect = False
        End With
        With Me.AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
            .Listed.IsMultiSelect = False
        End With
        With Me.AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.IsMultiSelect = False
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        With Me.AP_ucReportList1
            .ReportID = MenuAllow.MenuID
            .DataLoad()
        End With
    End Sub
#End Region
#Region "[Print]"
    ''' <summary>
    ''' The mode is 1 for the report, 2 for refreshing the grids only and 3 for the pivot; IsReturn
    ''' is True only for mode 2. If any picker fails DataSave, nothing runs.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not Me.AP_ucCont1.DataSave Then Return
        If Not Me.AP_SOListed1.DataSave Then Return
        If Not Me.AP_ItemListed1.DataSave Then Return

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .EntryID = Me.AP_ucCont1.Text
            .SOID = Me.AP_SOListed1.Text
            .ItemID = Me.AP_ItemListed1.Text
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .ReportRowID = AP_ucReportList1.RptMRowID
            ' Joins the selected texts in the order SO, container, item.
            .OptionText = Me.AP_SOListed1.TextSelected & Me.AP_ucCont1.TextSelected & Me.AP_ItemListed1.TextSelected
        End With

        Me.DataList = New DataTable
        ' If the run fails, Print returns before DataLoad, so the grids keep their previous
        ' sources.
        If Not RunSP() Then Return
        DataLoad()

        Select Case iReturn
            Case 2
            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file is the form name with "_frm" replaced by "_rpt", so a name of
                    ' "X_frm1" gives "X_rpt1"; a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = Me.ParaFR.Date1
                    .Date2 = Me.ParaFR.Date2
                    ' Reads the same detail table, in the same order, that DataLoad binds to the
                    ' detail grid.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp72Packing2] ORDER BY ParentNo, PackNo"
                End With
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else
                ' Only the report path checks the report list's validation; the grid and pivot
                ' modes skip it.
                If Me.AP_ucReportList1.IsErrorValidated Then Return
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Sub DataLoad()
        With Libs.JS_Common.JS_SVR
            ' RunSP leaves its parameters on the shared JS_SVR, so they are cleared before the
            ' plain SELECTs.
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            ' Table names are built as "z" + output name + suffix; for example, output name "AB"
            ' gives [zAB_YP_tmp72Packing1].
            .SqlText = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp72Packing1] ORDER BY PackNo"
            DataList = .ReturnDataTable
            .SqlText = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp72Packing2] ORDER BY ParentNo, PackNo"
            DataDetail = .ReturnDataTable
        End With

        dgcList.DataSource = DataList
        dgcDetail.DataSource = DataDetail

        dgbList.BestFitColumns()
        dgbDetail.BestFitColumns()
        ' Auto-hides the dock panel once data is shown.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Any exception is shown to the user and returned as False, so callers see only success or
    ''' failure.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim blRun As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt72Packing"
                .SqlParaClear()
                ' The values come from ParaFR, so Print must fill it before this runs.
                .SqlParaAdd("@ContNo", ParaFR.EntryID)
                .SqlParaAdd("@EntrySO", ParaFR.SOID)
                .SqlParaAdd("@ItemSO", ParaFR.ItemID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                blRun = .ExecNonTrans
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return blRun
    End Function
    ''' <summary>
    ''' Runs the lot procedure for the current output name and login; like RunSP, it shows any
    ''' exception and returns False.
    ''' </summary>
    Public Function UpdateLot() As Boolean
        Dim blRun As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SS_spIdentityList_Lot"
                .SqlParaClear()
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
                blRun = .ExecNonTrans
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return blRun
    End Function

#End Region
#Region "[Tab Grid - DataLoad]"

#End Region
#Region "[Events]"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Only users with edit rights can act, and only a button tagged "Lot" does anything.
        If Not MenuAllow.IsEdit Then Return
        Dim strTag As Object = e.Button.Tag
        If strTag = "Lot" Then
            Dim oFrm As New AP_ImportExcel With {.Excel = "YPP72.xlsx"}
            If oFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                If UpdateLot() Then
                    ' Reruns with the current picker values in grid-only mode, so the grids show
                    ' the updated lots.
                    Print(2)
                    JS_Funs.JS_ShowAlert(Me, "Đã cập nhật số lô (Lot)", "Thông báo . . .")
                End If
            End If
        End If
    End Sub

    Private Sub dgbList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbList.RowCellClick
        ' Reacts only to double-clicks on data rows; negative row handles are not data rows.
        If e.Clicks <> 2 Then Return
        If e.RowHandle < 0 Then Return
        If Not MenuAllow.IsEdit Then Return

        Dim oRow As DataRow = dgbList.GetDataRow(e.RowHandle)
        ' Rows with an empty OrderID do not open the packing list.
        If oRow("OrderID").Equals("") Then Return
        Dim oItem As New Welvotro.SS.SS_frmPackingList
        With oItem
            ' EntryID is set on the cloned MenuAllow, not on this form's own.
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.EntryID = oRow("IdentityID")
            .ShowDialog()
        End With
    End Sub

    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_Common.JS_ErrorPro.Clear()
        ' When both the container and the SO are left as "%", both pickers are flagged with the
        ' same message and the sender's Tag is set to "Deny".
        If AP_ucCont1.Text.Equals("%") AndAlso AP_SOListed1.Text.Equals("%") Then
            Dim msg As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ucCont1.IsErrorValidate(msg)
            AP_SOListed1.IsErrorValidate(msg)
            sender.Tag = "Deny"
        End If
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
#End Region
End Class
