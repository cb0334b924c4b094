' Runs a staff sales report. The user sets branch, customer, staff, item group, item and period
' filters, then picks printed report, grid or pivot output. The three print-bar handlers wired in
' Me_Load call Print with 1, 2 or 3. Print checks each picker, copies the filter values into
' ParaFR and calls RunSP, which sends them to the SM_rpt41Staff stored procedure and stores the
' returned table in DataFR. In grid output, double-clicking a data row opens the document that row
' came from.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class SM_rpt41Staff
    Inherits JS_Form
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        BandLayout = Nothing

        With dgbGrid
            ' Columns are auto-created only when the saved band layout supplied none, so a stored
            ' layout is not overwritten.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            ' Option values 1 to 3 become ParaFR.iReport, which reaches the procedure as @iObject.
            ' The default is 1.
            .Value = 1
        End With

    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker must pass DataSave in this order. The first one that returns False stops the
        ' run before ParaFR or DataFR changes.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StaffListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            ' AccountID, StoreID, ColorID and SizeID are fixed to "%" here, and RunSP never sends
            ' them to the procedure.
            .AccountID = "%"
            .ObjectID = AP_ObjListed1.Text
            .StaffID = AP_StaffListed1.Text
            .StoreID = "%"
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsBranch = AP_Branch1.IsBranch
            .IsChecked = optObj.IsChecked
            ' Only grid output sends a True return flag. For example, ClickGrid calls Print(2),
            ' which makes IsReturn True and @IsReturn True, while the print and pivot buttons send
            ' False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = Me.AP_iData1.Value
            .iReport = optObj.Value
            ' The selected texts are joined in the same order the pickers are checked above.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_StaffListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' DataFR is reset first, so if RunSP throws it is left holding an empty table.
        DataFR = New DataTable
        ' RunSP shows the error and returns False, so a failed query ends here after the
        ' message.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim PivotT As New FR_clsPivot
                With PivotT
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName. The same
                    ' value is sent to the procedure as @OutputName, so both use one name.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_SM_tmp11Journal2]"
                End With
                FR_MenuFR.PivotShow(PivotT)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' ParaFR is public, and Me_Load reads its SessionID. That means SessionID has to be set before
    ''' the form loads.
    ''' </summary>
    Private Property DataFR As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt41Staff"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StaffID", ParaFR.StaffID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The parameter names differ from the fields: iReport goes as @iObject and
                ' IsChecked goes as @IsGift.
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsGift", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", JS_Common.JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataFR = .ReturnDataTable
            End With
            ' The function returns True only when a table came back. A Nothing result returns
            ' False without showing a message.
            If DataFR IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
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
        End With
        With AP_StaffListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOE"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsEmployee=1)"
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

        AP_PeriodDate1.DataLoad()
        IniGrid()
        ' When iSPC is 2, the staff filter is locked to the logged-in user's ID, so that user sees
        ' only their own rows.
        If MenuAllow.iSPC = 2 Then
            AP_StaffListed1.Enabled = False
            AP_StaffListed1.Text = JS_Common.JS_LoginID
        End If

        ' These handlers are attached once per load. Each button maps to a fixed output mode in
        ' Print.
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks are ignored, so only a double-click opens a document.
        If e.Clicks <= 1 Then Exit Sub

        ' Negative row handles, such as DevExpress group rows, carry no document and are skipped.
        If e.RowHandle >= 0 Then
            Dim MenuSelected As New JS_MenuAllow
            With MenuSelected
                ' The row's TransID and DocumentID values choose the menu and entry that MenuMdi
                ' opens.
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP.AP_Menu.MenuMdi(MenuSelected)

        End If
    End Sub
End Class
