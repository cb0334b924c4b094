' A report form that gathers branch, PR, PO, object and period filters, runs the PM_rptPOservice
' stored procedure and shows the result in one of three ways. Load prepares the period picker, the
' grid and the pickers, then wires the print-bar buttons to Print with 1, 2 or 3. Print checks
' each picker, copies the choices into ParaFR and calls RunSP, which fills DataDetail. Mode 2
' binds the table to the grid, mode 3 opens a pivot, and any other mode passes ParaFR to the
' report viewer.
Option Compare Text
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Public Class PM_rptPOservice

#Region "Khai bao bien"
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
#End Region
#Region "Khoi tao"
    Private Sub IniForm()
        dgcGrid.Dock = DockStyle.Fill
        Dim _tmp As New JS_BandLayout
        With _tmp
            .GridID = MenuAllow.MenuID
            .BandGrid = Me.dgbGrid
            .Layout()
        End With
        _tmp = Nothing
        With dgbGrid
            ' Columns are auto-populated only when the band layout loaded none, so a saved layout
            ' keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        '
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        '
        With AP_PRListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "PR"
            .Listed.Except = ""
        End With
        '
        With AP_POListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PO"
            .Listed.FilterID = "PO"
            ' The Except text is written as a filter expression, so it must keep the column names
            ' and syntax of the PO list.
            .Listed.Except = "((IsParent=0) AND (IsOSS=1))"
        End With
        '
        With AP_Object1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsVendor=1)"
        End With
        '
        Me.optPO.Value = 2

    End Sub
#End Region
#Region "In ấn"
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must accept its value, and the first failure ends Print before ParaFR is
        ' changed or the database is called.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_PRListed1.DataSave Then Exit Sub
        If Not AP_Object1.DataSave Then Exit Sub
        If Not AP_POListed1.DataSave Then Exit Sub
        '
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            ' AccountID and EntryID both take the PR picker text, but RunSP sends only EntryID, as
            ' @PRID.
            .AccountID = AP_PRListed1.Text
            .EntryID = AP_PRListed1.Text
            .ObjectID = AP_Object1.Text
            .POID = AP_POListed1.Text
            .IsBranch = Me.AP_Branch1.IsBranch
            ' Only grid mode sets this flag, so Print(2) sends @IsReturn=True while print and
            ' pivot send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = Me.optPO.Value
            .iData = 1
            ' The selected texts of the four pickers are joined in this order with no separator
            ' added here.
            .OptionText = AP_Branch1.TextSelected & AP_PRListed1.TextSelected & AP_Object1.TextSelected & AP_POListed1.TextSelected
        End With
        '
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        '
        Select Case _iReturn
            Case 2
                Me.dgcGrid.DataSource = DataDetail
                'Format lưới
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                '
                If dgbGrid.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                Dim _tmp As New FR_clsPivot
                With _tmp
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form named X_frmY gets the pivot file X_rptY.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' JS_OutputName is the same value RunSP sends as @OutputName, so both name the
                    ' same output table.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_PM_tmpPOservice2]"
                End With
                FR_MenuFR.PivotShow(_tmp)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
#Region "Goi SP"
    ''' <summary>
    ''' Returns True only when a table comes back; any exception is shown in a message box and the
    ''' result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPOservice"
                ' Parameters are cleared first so only this call's list is sent.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@PRID", ParaFR.EntryID)
                .SqlParaAdd("@POID", ParaFR.POID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                '

                .SqlParaAdd("@iPO", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                '
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then _bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _bReturn
    End Function
#End Region

#Region "MODULE"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The period picker is loaded before IniForm and before the print-bar buttons can call
        ' Print.
        AP_PeriodDate1.DataLoad()
        IniForm()
        ' These handlers are attached at run time, so they take effect only once Load has run.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double click on a data row counts, because negative handles are not data rows.
        If CType(e, System.Windows.Forms.MouseEventArgs).Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            Dim _tmp As New JS_MenuAllow
            With _tmp
                .MenuID = "PO"
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "OrderID"))
            End With
            ' Opens the PO screen on the clicked row's OrderID.
            AP_Menu.MenuMdi(_tmp)
        End If
    End Sub
#End Region
End Class
