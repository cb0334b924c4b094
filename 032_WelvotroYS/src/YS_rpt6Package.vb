' Runs the package report as a printed report, a grid or a pivot view, depending on which
' print-bar button is clicked. Me_Load sets up the object and store pickers, the period and the
' grid, then wires the three buttons to Print with modes 1, 2 and 3. Print checks the filters,
' fills ParaFR, and calls RunSP, which runs the stored procedure and stores its table in Data. The
' mode then picks how that result is shown.
Imports Welvotro.FR
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Public Class YS_rpt6Package
    Private Sub IniGrid()
        dgcGrid.Dock = Windows.Forms.DockStyle.Fill

        ' The saved band layout is applied under the menu's ID before the options below, so the
        ' column count checked next reflects that layout.
        Dim ls As New JS_BandLayout
        With ls
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are only generated from the data source when the layout left none, which
            ' keeps a saved layout's columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        JS_ErrorPro.Clear()
        ' Or, unlike OrElse, evaluates all three calls, so every empty box is passed to
        ' JS_ErrorValidate before Print decides whether to stop.
        If txtPONo.Text.Equals("") AndAlso txtSONo.Text.Equals("") AndAlso txtPackID.Text.Equals("") Then
            If JS_ErrorValidate(txtSONo, "") Or JS_ErrorValidate(txtPONo, "") Or JS_ErrorValidate(txtPackID, "") Then Return
        End If
        ' A False result from either picker's DataSave stops Print before ParaFR is changed or the
        ' procedure runs.
        If Not AP_ObjectListed1.DataSave() Then Return
        If Not AP_StoreListed1.DataSave() Then Return
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectListed1.Text
            .StoreID = AP_StoreListed1.Text
            .SOID = txtSONo.Text
            .POID = txtPONo.Text
            .EntryID = txtPackID.Text
            ' Only grid mode (2) sends IsReturn as True; the report and pivot modes send False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_ObjectListed1.TextSelected & AP_StoreListed1.TextSelected
        End With

        If Not RunSP() Then Return
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = Data
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so it stays open after an
                ' empty result.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim zPivot As New FR.FR_clsPivot
                With zPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form named, for example, YS_frm6Package gives the pivot file name
                    ' YS_rpt6Package.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YS_tmp6Package2]"
                End With
                FR_MenuFR.PivotShow(zPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Replaced by each successful RunSP call and bound to the grid in mode 2.
    ''' </summary>
    Private Property Data As New DataTable
    Public Property ParaFR() As New JS_ParaFR
    ''' <summary>
    ''' Returns False on any exception or a null table, and Print then stops without showing
    ''' the report. An exception's message is shown to the user.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YS_rpt6Package"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@SONo", ParaFR.SOID)
                .SqlParaAdd("@PONo", ParaFR.POID)
                .SqlParaAdd("@PackID", ParaFR.EntryID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                ' Parameters are cleared first so none left over from an earlier command on the
                ' shared server object is sent.
                Data = .ReturnDataTable
            End With
            If Not Data Is Nothing Then RunSP = True
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, Me.Text, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_ObjectListed1
            ' ParaFR is created with the class, so its SessionID is already readable here at load.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSO"
            .Listed.FilterID = "YSO"
            ' Both pickers get the same Except filter, limiting their lists to rows where IsLocked
            ' is 0.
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
        AP_PeriodDate1.Date2 = JS_Common.JS_CurrentDate
        IniGrid()
        ' The handlers are attached only after the pickers, period and grid are set up, so a click
        ' always finds them ready.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Me.Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Me.Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Me.Print(3)
    End Sub
End Class
