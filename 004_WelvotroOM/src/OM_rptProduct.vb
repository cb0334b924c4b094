' Runs a product report form that turns the user's filter choices into report parameters, runs the
' stored procedure MM_rptProduct and shows the result as a report, a bound grid or a pivot.
' Me_Load sets up every picker control, loads the period dates, lays out the grid and wires the
' print bar buttons to Print with modes 1, 2 and 3. Because those handlers are only attached in
' Me_Load, Print cannot run before the form loads. Print validates the pickers, fills the shared
' ParaFR, then calls RunSP, which stores the procedure's table in DataDetail. Double-clicking a
' grid row opens the transaction that row points to.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Public Class OM_rptProduct

#Region " Const of Form "
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR()
#End Region

#Region "Ini"
    ''' <summary>
    ''' Applies the saved band layout for this menu ID. AutoPopulateColumns is turned on only when
    ''' the layout created no columns, so a saved layout keeps its own columns while an empty one
    ''' lets the grid build them from DataDetail.
    ''' </summary>
    Private Sub IniGrid()
        Me.dgcGrid.Dock = DockStyle.Fill

        Dim gLO As New Libs.JS_BandLayout
        With gLO
            .GridID = MenuAllow.MenuID
            .BandGrid = Me.dgbGrid
            .Layout()
        End With

        With Me.dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

#End Region

#Region "Data"
    ''' <summary>
    ''' iReturn comes from the print bar handlers: 1 for the report, 2 for the grid and 3 for the
    ''' pivot. The DataSave checks run in order, and the first one that returns False ends Print
    ''' before ParaFR is touched.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_ObjListed1.DataSave() Then Exit Sub
        If Not AP_SOListed1.DataSave() Then Exit Sub
        If Not AP_MPListed1.DataSave() Then Exit Sub
        If Not AP_MOListed1.DataSave() Then Exit Sub
        If Not AP_ObjListed1.DataSave() Then Exit Sub
        If Not AP_StageList1.DataSave() Then Exit Sub
        If Not AP_RItemList.DataSave() Then Exit Sub
        If Not AP_FItemList.DataSave() Then Exit Sub
        If Not AP_MFCreator.DataSave() Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .StageID = AP_StageList1.Text
            .ObjectID = AP_ObjListed1.Text
            .ProductID = AP_RItemList.Text
            .ItemID = AP_FItemList.Text
            .CreatorID = AP_MFCreator.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The selected-text pieces are joined in a fixed order with no separator added here.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected + AP_MOListed1.TextSelected + AP_RItemList.TextSelected + AP_FItemList.TextSelected + AP_StageList1.TextSelected + AP_MFCreator.TextSelected
        End With

        ' RunSP overwrites this table with whatever the procedure returns.
        DataDetail = New DataTable()
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter dock panel auto-hides only when rows came back, so it stays open
                ' after an empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'Xem pivot
                Dim pv As New FR.FR_clsPivot
                With pv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Swaps "_frm" for "_rpt" in the form name, so "OM_frmProduct" becomes
                    ' "OM_rptProduct". A name without "_frm" passes through unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName; for an
                    ' output name "X" this gives [zX_MM_tmpProduct]. The same JS_OutputName goes
                    ' to the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_MM_tmpProduct]"
                End With
                FR.FR_MenuFR.PivotShow(pv)
            Case Else
                ' Mode 1, and any other value, hands the whole ParaFR to the report viewer.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Relies on Print having filled ParaFR first. The parameter list on the shared JS_SVR object
    ''' is cleared so that parameters from an earlier command do not carry over.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptProduct"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' ProductID comes from AP_RItemList and ItemID from AP_FItemList, and they are
                ' sent as @RItemID and @FItemID.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                ' A menu ID starting with "M" sends 2 and any other sends 3. The test is
                ' case-sensitive, and the MO picker filter in Me_Load uses the same test.
                .SqlParaAdd("@iTrans", If(MenuAllow.MenuID.StartsWith("M"), 2, 3))
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' RunSP returns True only when a non-Nothing table came back. Any exception is caught,
            ' its message is shown and it gives False, and Print then stops without showing the report.
            If Not DataDetail Is Nothing Then bRunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP


    End Function
#End Region

#Region "Event"

    ''' <summary>
    ''' Gives each picker the session and menu IDs, a list ID and a filter ID. Except holds an extra
    ''' filter expression written as a SQL-style condition string.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With Me.AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With Me.AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With
        With Me.AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
        End With
        With Me.AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            ' A menu ID such as "M…" yields "(TransID='MO')", and any other yields
            ' "(TransID='OO')".
            .Listed.Except = "(TransID='" & If(MenuAllow.MenuID.StartsWith("M"), "MO", "OO") & "')"
        End With
        With Me.AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsVendor=1)"
        End With
        With Me.AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With
        With Me.AP_RItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        ' Both item pickers share FilterID "CLI" and the same iItem exclusion, but they draw from
        ' different list IDs.
        With Me.AP_FItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With Me.AP_MFCreator
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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

    ' dgbGrid_RowCellClick
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows open a document, because a negative row handle is not a
        ' data row. The row's TransID becomes the menu to open and its DocumentID the entry, so
        ' both columns must be present in DataDetail.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim ML As New Libs.JS_MenuAllow
            With ML
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(ML)
        End If
    End Sub
#End Region


End Class
