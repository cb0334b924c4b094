' Builds an analysis report of orders from filter pickers on the form and shows it as a printed
' report, a read-only grid or a pivot. Me_Load sets up each picker and the grid, then wires the
' print bar's three buttons to Print with a mode code of 1, 2 or 3. Print checks every picker,
' copies its values into ParaFR and calls RunSP, which runs a stored procedure and keeps the
' result in DataFR for the grid. The pivot reads a table whose name uses the same output name that
' RunSP passes to the procedure.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class SM_rpt69Analysis : Inherits Libs.JS_Form
    ''' <summary>
    ''' Holds the last stored-procedure result; the grid binds to it when it is shown in grid mode.
    ''' </summary>
    Private Property DataFR As New DataTable
    ''' <summary>
    ''' Public, so a caller can set values such as SessionID before Load; Load and RunSP read
    ''' SessionID from here and Print never sets it.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#Region "Init"
    ''' <summary>
    ''' Called from Me_Load after the saved band layout is applied, so the column checks below see
    ''' the restored columns.
    ''' </summary>
    Private Sub IniGrid()
        With dgcGrid
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With

        Dim zLayout As New JS_BandLayout
        With zLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data only when the layout restored none, so a saved
            ' layout keeps its own column set.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True

            ' Each column is checked for Nothing first because the restored layout may not contain
            ' it, and indexing a missing name would otherwise fail.
            If AP_Shared.DefaultSM.IsOnlyQty Then
                If .Columns("BaseAmtBefVatSO") IsNot Nothing Then .Columns("BaseAmtBefVatSO").Visible = False
                If .Columns("BaseAmtBefVatSI") IsNot Nothing Then .Columns("BaseAmtBefVatSI").Visible = False
                If .Columns("CostAmt") IsNot Nothing Then .Columns("CostAmt").Visible = False
                If .Columns("GrossAmt") IsNot Nothing Then .Columns("GrossAmt").Visible = False
            End If

            If AP_Shared.DefaultIM.IsOnlyQty Then
                If .Columns("CostAmt") IsNot Nothing Then .Columns("CostAmt").Visible = False
                If .Columns("GrossAmt") IsNot Nothing Then .Columns("GrossAmt").Visible = False
            End If
        End With

        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            ' Order filter defaults to the second item; its value goes to the procedure as @iSO.
            .Value = 2
        End With

        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' iReturn picks the output: 2 shows the grid, 3 the pivot, and any other value, 1 from the
    ''' print button, the report.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        ' A picker text of 12 or more characters sets the order filter to 0, a value none of the
        ' three radio items carries, and that 0 reaches @iSO through iFilter.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0

        ' Pickers are checked in this order and the first one whose DataSave is False stops the
        ' run before ParaFR is touched.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' The branch ID is always blank; only the IsBranch flag carries the branch picker's
            ' choice.
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends IsReturn as True; report and pivot send False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optSO.Value
            .iReport = optObj.Value
            ' Joins the selected-item text of all eight pickers into one string for the report.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected &
                         AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected &
                         AP_SizeListed1.TextSelected & AP_Creator1.TextSelected
        End With

        ' DataFR is reset before the call so that a failed run cannot leave the previous result in
        ' place; on failure nothing is shown.
        DataFR = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is auto-hidden only when the grid has rows, so an empty result
                ' leaves the filters open for another try.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'Pivot
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form Name with "_frm" replaced by "_rpt"; for a
                    ' name such as "SM_frmA" it becomes "SM_rptA", and a name without "_frm"
                    ' passes unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is "z" plus the output name, the same value sent to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_SM_tmp61Trial2]"
                End With
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        ' Any exception is shown to the user and gives False. An empty but non-Nothing table still counts
        ' as success.
        Dim isOK As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt61Trial"
                ' JS_SVR is shared, so earlier parameters are cleared before these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", JS_Common.JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataFR = .ReturnDataTable
            End With

            If DataFR IsNot Nothing Then isOK = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return isOK
    End Function
#End Region

#Region "Listed"
    ''' <summary>
    ''' Every picker gets the same SessionID and MenuID; ListID and FilterID choose its list, and
    ''' Except narrows the rows offered.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(IsParent=0)"
        End With

        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsCustomer=1)"
        End With

        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size pickers are shown only when the setup enables them.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        AP_PeriodDate1.DataLoad()
        ' Sets the order filter to the same default that IniGrid assigns again when it rebuilds
        ' the items.
        optSO.Value = 2

        IniGrid()


        ' Handlers are added here rather than declared, so each button reaches Print with its own
        ' mode code.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double click on a data row opens an order; group rows have negative handles and
        ' are ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim soMenu As New JS_MenuAllow
            With soMenu
                .MenuID = "SO"
                ' The row's OrderID becomes the entry ID of the order screen opened by MenuMdi.
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "OrderID")
            End With
            AP_Menu.MenuMdi(soMenu)
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        ' Header and group cells are skipped, since GetDataRow has no data row for a negative
        ' handle.
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim iRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with ProgrSO of 99 or more keep their normal color.
                If iRow("ProgrSO") >= 99 Then Exit Sub
                ' DateDiff counts days from today to DevDate, so a date of yesterday gives -1 and
                ' the cell is painted tomato, while today gives 0 and stays plain.
                If DateDiff(DateInterval.Day, Today, iRow("DevDate")) < 0 Then e.Appearance.BackColor = Color.Tomato : e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub
#End Region
End Class
