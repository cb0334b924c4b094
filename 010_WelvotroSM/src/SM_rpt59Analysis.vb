' Runs a sales-analysis stored procedure from the filter pickers and shows the result in one of
' three ways: a printed report, an in-form grid and pivot grid, or a separate pivot view. Me_Load
' sets up the pickers and layouts and then wires the print bar, whose three buttons call Print
' with modes 1, 2 and 3. Print checks each picker, fills ParaFR, calls RunSP to load DataFR and
' then sends the result to the chosen output. Double-clicking a grid row opens the transaction
' behind it. Option Compare Text makes string comparisons here ignore case, including the Select
' Case on chart button tags.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab.Buttons

Public Class SM_rpt59Analysis
    ''' <summary>
    ''' Holds the last table RunSP received; the grid and pivot grid are bound to it only in mode 2.
    ''' </summary>
    Private Property DataFR As DataTable = New DataTable
    Private Property ParaFR As JS_ParaFR = New JS_ParaFR

    ''' <summary>
    ''' Applies the saved band layout for this menu before the read-only and customer-scope
    ''' settings.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim objBand As JS_BandLayout = New JS_BandLayout
        With objBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        objBand = Nothing

        With dgbGrid
            ' Columns are generated from the bound DataTable only when the saved layout created
            ' none, so a saved layout fixes the visible columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        ' Values 1 to 3 go to ParaFR.iReport and then to @iObject: all customers, domestic only,
        ' export only. It defaults to 1.
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub

    ''' <summary>
    ''' iReturn is 1 for the printed report, 2 for the grid and 3 for the external pivot. If any
    ''' picker's DataSave returns False, the method stops before ParaFR or DataFR are touched. The
    ''' checks run in a fixed order, from branch through size.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If AP_Branch1.DataSave = False Then
            Exit Sub
        End If

        If AP_ObjListed1.DataSave = False Then
            Exit Sub
        End If

        If AP_Staff1.DataSave = False Then
            Exit Sub
        End If

        If AP_StoreListed1.DataSave = False Then
            Exit Sub
        End If

        If AP_ItemGrpListed1.DataSave = False Then
            Exit Sub
        End If

        If AP_ItemListed1.DataSave = False Then
            Exit Sub
        End If

        If AP_ColorListed1.DataSave = False Then
            Exit Sub
        End If

        If AP_SizeListed1.DataSave = False Then
            Exit Sub
        End If

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjListed1.Text
            .StaffID = AP_Staff1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = AP_ObjListed1.ButtonChecked
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid output sends True as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optObj.Value
            ' Joins each picker's selected text in this order to build the report's filter
            ' caption. Staff comes last here, although it is checked third above.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_StoreListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected + AP_Staff1.TextSelected
        End With

        ' All three outputs run the procedure first. A False result, its error already shown,
        ' leaves the screen unchanged.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                ' The pivot grid and the band grid share the same table, so one run fills both
                ' tabs.
                PivotGridControl1.DataSource = DataFR
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back. An empty result leaves it
                ' open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                ' The pivot reads its rows from a database table whose name is built from the same
                ' JS_OutputName sent as @OutputName. For example, an output name X gives
                ' [zX_SM_tmp59Analysis2]. DataFR itself is not used here.
                Dim objPivot As FR.FR_clsPivot = New FR.FR_clsPivot
                With objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" + Libs.JS_Common.JS_OutputName + "_SM_tmp59Analysis2]"
                End With
                FR.FR_MenuFR.PivotShow(objPivot)
            Case Else
                ' Modes 1 and any other value end here and pass only ParaFR; the report gets its
                ' data by its own means.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user and gives False, as does a Nothing table. On failure
    ''' DataFR keeps its earlier table.
    ''' </summary>
    Function RunSP() As Boolean
        ' Stays False unless a non-Nothing table comes back, so an exception falls through to the
        ' False return.
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt59Analysis"
                ' JS_SVR is one shared object, so parameters from an earlier command are cleared
                ' before this call's parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StaffID", ParaFR.StaffID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The parameter names differ from the fields. @iObject takes the customer-scope
                ' option, and @IsDebtObj takes the customer picker's checked state.
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsDebtObj", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", Libs.JS_Common.JS_IsAdmin)
                .SqlParaAdd("@LoginID", Libs.JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataFR = .ReturnDataTable
            End With
            If DataFR IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Each picker gets the session, the menu and a list/filter ID. The customer and staff lists
    ''' are narrowed by their Except condition, and the color and size pickers are shown only when
    ''' the setup enables them. The handlers are attached last, so print bar clicks are handled only
    ''' after all setup has run.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
            .ButtonChecked = False
        End With

        With AP_Staff1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' The staff picker uses its own list ID but shares the customer filter ID "CLO".
            .Listed.ListID = "CLOE"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsEmployee=1)"
            .ButtonChecked = False
        End With


        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            .Visible = Libs.JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = Libs.JS_Common.JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()

        ' Restores the pivot grid's saved layout for this menu ID.
        Dim objPivot As AP.AP_PivotLayout = New AP.AP_PivotLayout
        With objPivot
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With
        IniGrid()
        AddHandler AP_ObjListed1.ButtonClick, AddressOf AP_ObjListed1_ButtonClick
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub AP_ObjListed1_ButtonClick(sender As Object, e As EventArgs)
        If AP_ObjListed1.ButtonChecked = True Then
            AP_ObjListed1.TextTitle = "K.hàng hóa đơn"
        Else
            AP_ObjListed1.TextTitle = "K.hàng giao dịch"
        End If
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
    Private Sub dgvGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Needs a double click on a data row; a negative RowHandle, such as a group row, is
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim objMenu As Libs.JS_MenuAllow = New Libs.JS_MenuAllow
            With objMenu
                ' The row's TransID picks the form to open and DocumentID picks the entry within
                ' it, so the result table must contain both columns.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(objMenu)
        End If
    End Sub

    ''' <summary>
    ''' A "Pie", "Line" or "Bar" tag switches the chart series template to that view type. The
    ''' "Print" tag and any other tag leave the view unchanged, but the chart is redrawn after every
    ''' header button click.
    ''' </summary>
    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Pie"
                ChartControl1.SeriesTemplate.ChangeView(DevExpress.XtraCharts.ViewType.Pie)
            Case "Line"
                ChartControl1.SeriesTemplate.ChangeView(DevExpress.XtraCharts.ViewType.Line)
            Case "Bar"
                ChartControl1.SeriesTemplate.ChangeView(DevExpress.XtraCharts.ViewType.Bar)
            Case "Print"

        End Select
        ChartControl1.Invalidate()
    End Sub
End Class
