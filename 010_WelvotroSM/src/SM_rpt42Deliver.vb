' Builds a delivery report from a stored procedure and shows it as a printed report, a grid or a
' pivot. On load, the form sets up five filter pickers, the period picker and the grid, then wires
' the print bar's three buttons to Print with modes 1, 2 and 3. Print saves the pickers, copies
' their values into ParaFR, calls RunSP to fill DataFR, and sends the result to the chosen view.
' RunSP reads every parameter from ParaFR, so ParaFR must be filled before it runs.
' Double-clicking a grid row opens the document that row refers to.
Option Compare Text
Imports Welvotro.Libs

Public Class SM_rpt42Deliver
    Inherits JS_Form

    Private Property DataFR As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid.OptionsBehavior
            ' Columns are generated from the data only when the saved band layout left the grid
            ' with no columns, so a stored layout keeps its own column set.
            .AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .ReadOnly = True
        End With

        With optObj
            .ItemClear()
            ' The chosen value, with 1 as the default, goes to ParaFR.iReport and is sent as
            ' @iObject.
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub
    Private Sub Print(iReturn As Byte)
        ' Each picker must save successfully before any value is read, and the first False stops
        ' Print before ParaFR is touched.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_ObjListed1.DataSave() = False Then Exit Sub
        If AP_StaffListed1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            ' These "%" values fill fields this form has no picker for. RunSP does not send them,
            ' but mode 1 passes the whole ParaFR to ReportShow.
            .AccountID = "%"
            .ObjectID = AP_ObjListed1.Text
            .StaffID = AP_StaffListed1.Text
            .StoreID = "%"
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = optObj.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid button, where iReturn = 2.
            .IsReturn = iReturn = 2
            .CanPrt =  MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = optObj.Value
            ' Joins the pickers' selected text in the order branch, object, staff, item group,
            ' item, with no separator added here.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_StaffListed1.TextSelected + _
                            AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        ' A failed call reports the error and returns False, so no result is shown. An
        ' empty table still counts as success.
        DataFR = New DataTable
        If RunSP() = False Then Exit Sub

        ' Mode 1, and any value other than 2 or 3, falls to Case Else and opens the report.
        Select Case iReturn
            Case 2 '=> Grid
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so after an empty result
                ' the filters stay in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 '=> Pivot
                Dim PF As New FR.FR_clsPivot
                With PF
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file name from the form name, for example "SM_frmX"
                    ' becomes "SM_rptX".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named from JS_OutputName rather than DataFR. RunSP
                    ' passes the same JS_OutputName as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_SM_tmp42Deliver]"
                End With
                FR.FR_MenuFR.PivotShow(PF)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    Public Function RunSP() As Boolean
        ' Returns True only when ReturnDataTable gives a non-Nothing table. An exception is shown
        ' in a message box and ends as False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt42Deliver"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' The staff picker's value is sent as @DeliverID, and IsChecked is sent as
                ' @IsGift.
                .SqlParaAdd("@DeliverID", ParaFR.StaffID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsGift", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataFR = .ReturnDataTable()
            End With
            If DataFR Is Nothing = False Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every picker gets the same SessionID and MenuID. Except limits the object list to
        ' customers and the staff list to employees, and both use the "CLO" filter.
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsCustomer=1)"
        End With
        With AP_StaffListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLOE"
            .FilterID = "CLO"
            .Except = "(IsEmployee=1)"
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
        AP_PeriodDate1.DataLoad()

        IniGrid()

        ' When iSPC is 2, the staff filter is locked to the logged-in user's ID and disabled so
        ' the user cannot change it.
        If MenuAllow.iSPC = 2 Then
            AP_StaffListed1.Enabled = False
            AP_StaffListed1.Text = JS_LoginID
        End If

        ' The handlers are attached only after the pickers and grid are set up, and each one maps
        ' to one Print mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double click on a data row opens a document. Negative row handles, such as group
        ' rows, are ignored.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim MA As New JS_MenuAllow
                With MA
                    ' The result must contain TransID and DocumentID columns, because they become
                    ' the menu to open and the entry within it.
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP.AP_Menu.MenuMdi(MA)
            End If
        End If
    End Sub
End Class
