' Runs a packing report for one entry picked in AP_ucCont1 and shows the result as a grid, a pivot
' or a printed report. Each print-bar button calls Print with a mode: 1 for print, 2 for grid and
' 3 for pivot. Print saves the selection and fills ParaFR. It then runs the YP_rpt73Packing stored
' procedure, which fills a table whose name carries JS_OutputName. DataLoad reads that table into
' the grid. ClickBef is wired to the same print bar and flags a "%" selection.
Imports Welvotro.Libs

Public Class YP_rpt73Packing
    Private Property DataList As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With
        With dgbList
            ' Columns are generated from the data only when the saved band layout left the grid
            ' with none; otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf((dgbList.Columns.Count <= 0), True, False))
            .OptionsBehavior.ReadOnly = True
        End With

        With AP_ucCont1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SSCN"
            .FilterID = "SSCN"
            .Except = "(IsClosed=0)"
            .IsMultiSelect = False
        End With

        With AP_ucReportList1
            .ReportID = MenuAllow.MenuID
            .DataLoad()
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        If Not AP_ucCont1.DataSave Then
            Exit Sub
        End If
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .EntryID = AP_ucCont1.Text
            ' IsReturn is True only for grid mode 2; modes 1 and 3 give False.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .ReportRowID = AP_ucReportList1.RptMRowID
            .OptionText = AP_ucCont1.TextSelected
        End With
        DataList = New DataTable

        ' When the procedure fails, Print stops here and the grid keeps its previous data source.
        If Not RunSP() Then
            Exit Sub
        End If
        ' Every mode reloads the grid before branching, so grid mode 2 needs nothing more in the
        ' Select below.
        DataLoad()


        Select Case iReturn
            Case 2 'Grid
            Case 3 'Pivot
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' This reads the same table as DataLoad, so the JS_OutputName prefix must
                    ' match the @OutputName that RunSP passes.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp73Packing1]" & _
                        " ORDER BY OrderID, ItemID"
                End With
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else 'Xem in
                ' A failed report-list check stops only the report, after the grid has already
                ' been refreshed.
                If AP_ucReportList1.IsErrorValidated Then
                    Exit Sub
                End If
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Sub DataLoad()
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp73Packing1]" & _
                " ORDER BY OrderID, ItemID"
            DataList = .ReturnDataTable
        End With

        dgcList.DataSource = DataList
        dgbList.BestFitColumns()
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
    End Sub
    Function RunSP() As Boolean
        ' Any exception is shown to the user and yields False, so Print stops.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt73Packing"
                .SqlParaClear()
                .SqlParaAdd("@ContNo", ParaFR.EntryID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' The result is whatever ExecNonTrans reports, and it decides whether Print goes
                ' on to DataLoad.
                RunSP = .ExecNonTrans
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        JS_ErrorPro.Clear()
        ' An entry of exactly "%" gets the ErrorPrt alert and marks the sender's Tag as "Deny".
        If AP_ucCont1.Text.Equals("%") Then
            Dim sMsg As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ucCont1.IsErrorValidate(sMsg)
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
End Class
