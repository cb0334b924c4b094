' Collects filter choices from list controls and a date period, runs the stored procedure
' PM_rptPRtrack, and shows the result as a printed report, a grid or a pivot. On load, IniForm
' sets up the grid and each list control. The three print-bar buttons call Print with modes 1, 2
' and 3. Print makes every list save its selection, copies the filters into ParaFR, and calls
' RunSP to fill DataDetail before showing the chosen output. When a caller has set ParaFR for
' drill-down, activating the form reapplies those values and reruns Print.
Option Compare Text

Public Class PM_rptPRtrack
    ''' <summary>
    ''' Holds the table from the last RunSP. Only grid mode binds it to the grid; the report and
    ''' pivot modes read their data elsewhere.
    ''' </summary>
    Private Property DataDetail() As New DataTable

    ''' <summary>
    ''' Shared parameter set: Print fills it, RunSP reads it, and the report viewer receives it. It
    ''' is public, so a caller can preset drill-down values that Me_Activated picks up.
    ''' </summary>
    Property ParaFR As New Libs.JS_ParaFR

    Private Sub IniForm()
        Me.dgcGrid.Dock = DockStyle.Fill

        Dim BandLayout As New Libs.JS_BandLayout
        With BandLayout
            .GridID = Me.MenuAllow.MenuID
            .BandGrid = Me.dgbGrid
            .Layout()
        End With

        With Me.dgbGrid
            ' Columns are auto-created only when the band layout loaded none, so a saved layout
            ' takes precedence.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With


        ' Loads the "PR" transaction settings to get the default status choice for optPR.
        Dim clsFrame As New AP.AP_clsFramework() With {.TransID = "PR"}
        With clsFrame
            .DataLoad()
            optPR.Value = .vPrintStatus()
        End With


        ' Each list control gets the session and menu here; Print later calls its DataSave and
        ' reads its Text.
        With Me.AP_Branch1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With Me.AP_CreatorList
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        With Me.AP_SOListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With

        With Me.AP_MPListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With

        With Me.AP_PRListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "PR"
            .Listed.Except = ""
        End With

        ' Uses list "CLIR" but the same filter ID "CLI" as the item list below.
        With Me.AP_RItemListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
        End With

        With Me.AP_ItemListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With Me.AP_ColorListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Hidden when colour is off in setup, but Print still calls its DataSave and passes
            ' its Text as ColorID.
            .Visible = Libs.JS_Common.JS_SetupAP.IsColor
        End With

        With Me.AP_SizeListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = Libs.JS_Common.JS_SetupAP.IsSize
        End With
    End Sub

    ''' <summary>
    ''' _iReturn is 1 for the report, 2 for the grid and 3 for the pivot, as sent by the button
    ''' handlers. Any other value falls through to the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' The lists are saved in order, and the first one that fails stops the run before any
        ' query.
        If Not Me.AP_Branch1.DataSave() Then Exit Sub
        If Not Me.AP_CreatorList.DataSave() Then Exit Sub
        If Not Me.AP_SOListed1.DataSave() Then Exit Sub
        If Not Me.AP_MPListed1.DataSave() Then Exit Sub
        If Not Me.AP_PRListed1.DataSave() Then Exit Sub
        If Not Me.AP_RItemListed1.DataSave() Then Exit Sub
        If Not Me.AP_ItemListed1.DataSave() Then Exit Sub
        If Not Me.AP_ColorListed1.DataSave() Then Exit Sub
        If Not Me.AP_SizeListed1.DataSave() Then Exit Sub

        With Me.ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            ' AccountID and EntryID both take the PR list text. RunSP sends EntryID as @PRID.
            .AccountID = Me.AP_PRListed1.Text
            .SOID = Me.AP_SOListed1.Text
            .MPID = Me.AP_MPListed1.Text
            .EntryID = Me.AP_PRListed1.Text
            .CreatorID = Me.AP_CreatorList.Text
            .ProductID = Me.AP_RItemListed1.Text
            .ItemID = Me.AP_ItemListed1.Text
            .ColorID = Me.AP_ColorListed1.Text
            .SizeID = Me.AP_SizeListed1.Text
            .IsBranch = Me.AP_Branch1.IsBranch
            ' True only in grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iFilter = Me.optPR.Value
            .iData = 1
            ' Joins the selected text of every list except the creator list.
            .OptionText = Me.AP_Branch1.TextSelected & Me.AP_SOListed1.TextSelected & Me.AP_MPListed1.TextSelected _
                            & Me.AP_PRListed1.TextSelected & Me.AP_RItemListed1.TextSelected _
                            & Me.AP_ItemListed1.TextSelected & Me.AP_ColorListed1.TextSelected & Me.AP_SizeListed1.TextSelected
        End With
        ' Reset first, so a failed RunSP leaves an empty table rather than the previous result.
        Me.DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                Me.dgcGrid.DataSource = Me.DataDetail
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid

                ' With rows, the filter panel auto-hides to give the grid room. With no rows, it
                ' stays open so the filters can be changed.
                If Me.dgbGrid.RowCount > 0 Then
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim oFRPivot As New FR.FR_clsPivot
                With oFRPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' With this form's name "PM_rptPRtrack" there is no "_frm" to replace, so the
                    ' name is used unchanged. A name like "X_frmY" would become "X_rptY".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = Me.ParaFR.Date1
                    .Date2 = Me.ParaFR.Date2
                    ' The table name embeds the same JS_OutputName that RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_PM_tmpPRTrial2]"
                End With
                FR.FR_MenuFR.PivotShow(oFRPivot)

            Case Else
                Call FR.FR_MenuFR.ReportShow(Me.ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the shared server object returns a non-null table. Any exception is
    ''' shown in a message box and gives False.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False

        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPRtrack"
                ' The server object is shared, so clearing its parameters stops those from an
                ' earlier call from being sent again.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Me.ParaFR.SessionID)
                .SqlParaAdd("@Date1", Me.ParaFR.Date1)
                .SqlParaAdd("@Date2", Me.ParaFR.Date2)
                .SqlParaAdd("@SOID", Me.ParaFR.SOID)
                .SqlParaAdd("@MPID", Me.ParaFR.MPID)
                .SqlParaAdd("@PRID", Me.ParaFR.EntryID)
                .SqlParaAdd("@CreatorID", Me.ParaFR.CreatorID)
                .SqlParaAdd("@RItemID", Me.ParaFR.ProductID)
                .SqlParaAdd("@ItemID", Me.ParaFR.ItemID)
                .SqlParaAdd("@ColorID", Me.ParaFR.ColorID)
                .SqlParaAdd("@SizeID", Me.ParaFR.SizeID)
                .SqlParaAdd("@iPR", Me.ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", Me.ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", Me.ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                Me.DataDetail = .ReturnDataTable()
            End With

            If Me.DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    ''' <summary>
    ''' Runs on every activation but acts only when IsThrilldown is set. The flag is cleared before
    ''' Print, so later activations do not rerun the query.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not Me.ParaFR.IsThrilldown Then Exit Sub
        Me.AP_Branch1.Text = Me.ParaFR.BranchID
        Me.AP_Branch1.IsBranch = Me.ParaFR.IsBranch
        Me.AP_PeriodDate1.PeriodID = Me.ParaFR.PeriodID
        Me.AP_PeriodDate1.Date1 = Me.ParaFR.Date1
        Me.AP_PeriodDate1.Date2 = Me.ParaFR.Date2
        Me.AP_PRListed1.Text = Me.ParaFR.EntryID
        Me.optPR.Value = CByte(Me.ParaFR.iFilter)

        Me.ParaFR.IsThrilldown = False
        ' iReturn, set by the caller, picks report, grid or pivot, just as the buttons do.
        Call Print(CByte(Me.ParaFR.iReturn))
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The period control is loaded before IniForm. The print-bar handlers are attached only
        ' after setup is done.
        Me.AP_PeriodDate1.DataLoad()
        Call IniForm()
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Me.Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Me.Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Me.Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click on a data row, because negative handles are group or header
        ' rows. It opens the entry named in that row's PRID column.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim drv As New Libs.JS_MenuAllow
            With drv
                .MenuID = "PR"
                .EntryID = CStr(Me.dgbGrid.GetRowCellValue(e.RowHandle, "PRID"))
            End With
            Call AP.AP_Menu.MenuMdi(drv)
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles have no DataRow, so GetDataRow below would fail for them.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim drv As DataRow = Me.dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with QtyUM1RI of 1 or less are never coloured.
                If drv.Item("QtyUM1RI") <= 1 Then Exit Sub
                ' The day count runs from today to DevDate. A DevDate of yesterday gives -1 and is
                ' coloured tomato; today gives 0 and keeps its normal colour.
                If DateDiff(DateInterval.Day, Today, CDate(drv.Item("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
