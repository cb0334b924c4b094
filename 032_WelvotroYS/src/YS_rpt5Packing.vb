' Runs the packing-list report. Print copies the side panel's filters into ParaFR and calls RunSP.
' RunSP runs the procedure YS_rpt5Packing, which writes work tables whose names carry
' JS_OutputName, and reads the chosen option's table into the grid. Print then shows the grid, a
' pivot or the printed report, depending on which print-bar button called it. Me_Load must run
' first: it sets up the object and store lists, the period and the grid, and wires the three
' buttons to Print(1), Print(2) and Print(3).
Imports Welvotro.FR

''' <summary>
''' Packing lists made in the period with their cartons (or the pairs in each carton), and how many of the cartons left the store.
''' The procedure fills z<OutputName>_YS_tmp5Packing1 (option 1), 2 (pivot) and 3 (option 2).
''' </summary>
Public Class YS_rpt5Packing
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Holds the rows from the last successful RunSP; the grid is bound to it, so each run replaces
    ''' what the grid shows.
    ''' </summary>
    Private Property RptData As New DataTable
    ''' <summary>
    ''' Print fills this before each run; RunSP reads it for the procedure's parameters, and the
    ''' report viewer receives it. Me_Load hands its SessionID to both lists.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are built from the data only when Layout left the band grid with none, so a
            ' laid-out grid keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = (.Columns.Count <= 0)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn picks the output: 2 shows the grid, 3 a pivot, and any other value (1, from the
    ''' print button) the report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' If either list's DataSave returns False, nothing is run.
        If Not AP_ObjectListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectListed1.Text
            .StoreID = AP_StoreListed1.Text
            ' IsReturn is True only for the grid output.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_Option21.Value
            .OptionText = AP_ObjectListed1.TextSelected & AP_StoreListed1.TextSelected
        End With
        ' On failure RunSP has already shown the error, and the grid keeps its earlier rows.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim pv As New FR_clsPivot
                With pv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads work table 2, not the table RunSP put in the grid.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YS_tmp5Packing2]"
                End With
                FR_MenuFR.PivotShow(pv)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when both the procedure and the follow-up SELECT succeed; any exception is
    ''' shown in a message box and gives False.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YS_rpt5Packing"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                ' These three text boxes go to the procedure as typed, straight from the form
                ' rather than through ParaFR.
                .SqlParaAdd("@PackingID", txtPackingID.Text)
                .SqlParaAdd("@PONo", txtPONo.Text)
                .SqlParaAdd("@InvoiceNo", txtInvoiceNo.Text)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' ExecNonTrans runs the call inside one transaction; the work tables are read only
                ' when it returns True.
                bRunSP = .ExecNonTrans

                If bRunSP Then
                    .SqlCmdType = CommandType.Text
                    ' Option 1 reads table 1, one row per carton; option 2 reads table 3, which
                    ' also sorts by item, colour and size.
                    If AP_Option21.Value = 1 Then
                        .SqlText = "SELECT * FROM [z" & JS_OutputName & "_YS_tmp5Packing1] ORDER BY InvoiceNo, PackingID, PackNo"
                    Else
                        .SqlText = "SELECT * FROM [z" & JS_OutputName & "_YS_tmp5Packing3] ORDER BY InvoiceNo, PackingID, PackNo, ItemID, ColorID, SizeID"
                    End If
                    ' The procedure's parameters are cleared so that the plain SELECT is sent with
                    ' none.
                    .SqlParaClear()
                    RptData = .ReturnDataTable
                    dgcGrid.DataSource = RptData
                    dgbGrid.ExpandAllGroups()
                End If
            End With
        Catch ex As Exception
            bRunSP = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' Each list uses the same ID as its list and its filter, and Except leaves out locked
            ' entries.
            .Listed.ListID = "YSO"
            .Listed.FilterID = "YSO"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSS"
            .Listed.FilterID = "YSS"
            .Listed.Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        IniGrid()
        ' The buttons are wired last, once the lists, period and grid are ready.
        AddHandler JS_PrintBar1.ClickPrint, Sub() Print(1)
        AddHandler JS_PrintBar1.ClickGrid, Sub() Print(2)
        AddHandler JS_PrintBar1.ClickPivot, Sub() Print(3)
    End Sub
End Class
