' Collects branch, account, store, item-group, item and period filters, runs the stored procedure
' IM_rpt24Aged, and shows the result as a printed report, a read-only in-form grid or a pivot
' view. Print fills the shared ParaFR object. RunSP reads ParaFR to call the procedure and keeps
' the result in DataDetail, which the grid path then binds. Me_Load must configure the list
' controls and attach the print-bar handlers; ClickBef can set the sender's Tag to "Deny".
' Double-clicking a grid row reuses ParaFR to open an item card.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Public Class IM_rpt24Aged
    Inherits JS_Form

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oBand As New JS_BandLayout With {.GridID = MenuAllow.MenuID, .BandGrid = dgbGrid}
        oBand.Layout()
        oBand = Nothing
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            ' Quantity-only installations never show the four cost columns.
            If AP_Shared.DefaultIM.IsOnlyQty Then
                .Columns("DCostUM1").Visible = False
                .Columns("DCostUM2").Visible = False
                .Columns("DCostUM3").Visible = False
                .Columns("DCostAmt").Visible = False
            End If
        End With
        With optAged
            .ItemClear()
            ' The option values 1 to 4 become the ReportID suffix and the @iDate parameter, and
            ' HideColumns relies on this numbering.
            .ItemAdd(1, "Ngày SX/Mua gần nhất", "Ngày SX/Mua gần nhất")
            .ItemAdd(2, "Ngày nhập kho gần nhất", "Ngày nhập kho gần nhất")
            .ItemAdd(3, "Theo Số/mã lô", "Theo Số/mã lô")
            .ItemAdd(4, "Theo mã định danh", "Theo mã định danh")
            .Value = 1
        End With
    End Sub
    Private Sub HideColumns()
        With dgbGrid
            ' With 3 (lot), all four columns show. With 4, all show except ExpDate. With 1 or 2,
            ' all four are hidden.
            .Columns("LocalID").Visible = optAged.Value >= 3
            .Columns("LotNo").Visible = optAged.Value >= 3
            .Columns("ExpDate").Visible = optAged.Value = 3
            .Columns("MfdDate").Visible = optAged.Value >= 3
            .HideBand()
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' If any list control fails DataSave, nothing is run and ParaFR is left unchanged.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            ' The aging option is appended to the menu ID, so menu "M" with option 2 gives report
            ' "M2", one layout per mode.
            .ReportID = MenuAllow.MenuID & optAged.Value.ToString
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid output sets IsReturn, which is passed on as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = optAged.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected &
                AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' If RunSP throws before assigning, DataDetail stays this empty table rather than the
        ' previous result.
        DataDetail = New DataTable
        ' A False result aborts all three outputs.
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                HideColumns()
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when there are rows, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim cPivot As New FR_clsPivot
                With cPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp24Aged2]"
                End With
                FR_MenuFR.PivotShow(cPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Returns True whenever ReturnDataTable gives a non-Nothing table, even an empty one. An
    ''' exception is shown in a message box and yields False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim blnReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt24Aged"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The aging option travels as @iDate. Date1 and the branch are not sent to the
                ' procedure.
                .SqlParaAdd("@iDate", ParaFR.iFilter)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then blnReturn = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return blnReturn
    End Function
    ''' <summary>
    ''' Shared by Print, RunSP and the row double-click, so its last-written values are what each of
    ''' them sees.
    ''' </summary>
    Property ParaFR As New JS_ParaFR


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' IsLoading is held True while the controls are configured and cleared only after the
        ' handlers are attached.
        IsLoading = True
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = False
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Rows matching IsParent=0 and iAccount=5 are given to the account list as its Except
            ' condition.
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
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
        AP_PeriodDate1.DataLoad()
        ' Only Date2 is sent to the procedure, so the current date is the default aging cutoff.
        AP_PeriodDate1.Date2 = JS_CurrentDate
        IniGrid()

        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

        IsLoading = False
    End Sub

    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_ErrorPro.Clear()
        ' If item group, item and store are all "%", each of the three is flagged and the action
        ' is tagged "Deny".
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso
            AP_ItemListed1.Text.Equals("%") AndAlso
            AP_StoreListed1.Text.Equals("%") Then
            Dim iResourceID As String = Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(iResourceID)
            AP_ItemListed1.IsErrorValidate(iResourceID)
            AP_StoreListed1.IsErrorValidate(iResourceID)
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on rows with a non-negative handle open the card; negative handles
        ' are skipped.
        If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            ParaFR.iReturn = 2
            ' This overwrites ItemID in the shared ParaFR. The next Print resets it from
            ' AP_ItemListed1.
            ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
            IM_Print.IM_Card(ParaFR)
        End If
    End Sub
End Class
