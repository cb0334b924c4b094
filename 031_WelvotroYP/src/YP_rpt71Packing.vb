' Runs a packing report for a chosen contract, sales order and item, and shows it as a grid, a
' printed report or a pivot. Load sets up the grid and three single-select pickers, then routes
' the print bar buttons to Print with a mode number: 1 print, 2 grid, 3 pivot. Print copies the
' picker values into ParaFR and runs the YP_rpt71Packing procedure with them and JS_OutputName. It
' then reads output tables whose names are built from that same JS_OutputName.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP
Imports DevExpress.XtraBars.Docking.Helpers

Public Class YP_rpt71Packing
    ''' <summary>
    ''' Holds the rows of the last run; DataLoad replaces it and binds it to the grid.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Public so a caller can set SessionID before Load, because IniGrid copies it into every
    ''' picker.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        Dim uBand As New JS_BandLayout
        With uBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        uBand = Nothing
        With dgbGrid
            ' A saved band layout supplies the columns; only when it leaves none does the grid
            ' build columns from the data.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With AP_ucCont1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SSCN"
            .Listed.FilterID = "SSCN"
            .Listed.Except = "(IsClosed=0)"
            .Listed.IsMultiSelect = False
        End With

        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
            .Listed.IsMultiSelect = False
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.IsMultiSelect = False
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        With AP_ucReportList1
            .ReportID = MenuAllow.MenuID
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Every mode runs the procedure and refills the grid first; mode 2 stops there, 3 opens a
    ''' pivot, and any other value checks the report choice and shows the report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' A picker whose DataSave returns False stops the run before ParaFR is changed.
        If AP_ucCont1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .EntryID = AP_ucCont1.Text
            .SOID = AP_SOListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .ReportRowID = AP_ucReportList1.RptMRowID
            ' Joined in SO, contract, item order, unlike the parameter order.
            .OptionText = AP_SOListed1.TextSelected & AP_ucCont1.TextSelected & AP_ItemListed1.TextSelected
        End With

        DataRpt = New DataTable
        ' RunSP shows any exception to the user and returns False, so a failed run stops here.
        If RunSP() = False Then Exit Sub
        DataLoad()
        Select Case iReturn
            Case 2
            Case 3
                'Pivot
                Dim uPivot As New FR_clsPivot
                With uPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the _YP_tmp71Packing table, not the _YP_tmp71Packing1 table
                    ' the grid shows. Doubling each ] keeps the bracketed name whole, so an output
                    ' name a]b gives [za]]b_YP_tmp71Packing].
                    .PivotStr = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_YP_tmp71Packing]" & _
                    " ORDER BY GroupID"
                End With
                FR_MenuFR.PivotShow(uPivot)
            Case Else
                If AP_ucReportList1.IsErrorValidated = True Then Exit Sub
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Sub DataLoad()
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_YP_tmp71Packing1]" & _
            " ORDER BY PackNo"
            DataRpt = .ReturnDataTable
        End With
        dgcGrid.DataSource = DataRpt
        dgbGrid.BestFitColumns()
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Returns what ExecNonTrans returns, or False when an exception is caught.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt71Packing"
                .SqlParaClear()
                .SqlParaAdd("@ContNo", ParaFR.EntryID)
                .SqlParaAdd("@EntrySO", ParaFR.SOID)
                .SqlParaAdd("@ItemSO", ParaFR.ItemID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                RunSP = .ExecNonTrans
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' IniGrid runs before the handlers are attached, so the pickers already have their session
        ' and filters when any button can fire.
        IniGrid()

        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_ErrorPro.Clear()
        ' Refuses only when both contract and sales order are left at the % wildcard; the item
        ' picker is not checked, so choosing an item alone does not lift the refusal.
        If AP_ucCont1.Text.Equals("%") = True AndAlso AP_SOListed1.Text.Equals("%") = True Then
            Dim cMsgList As String = AP_ShowAlertPanel("ErrorPrt")
            AP_ucCont1.IsErrorValidate(cMsgList)
            AP_SOListed1.IsErrorValidate(cMsgList)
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
End Class
