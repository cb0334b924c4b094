' A report form that gathers filter choices (branch, sales order, customer, item group, item,
' color, size, creator, period and two option groups), packs them into the public ParaFR object,
' runs the SM_rpt63Logs stored procedure and shows the result in one of three ways. Me_Load
' configures each picker's list source and wires the three print-bar buttons to Print with modes
' 1, 2 and 3. Print must fill ParaFR before calling RunSP, because RunSP reads its parameters only
' from ParaFR. When a caller sets ParaFR's drill-down flag, Me_Activated restores the filters and
' prints automatically. Double-clicking a grid row opens the document behind it.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.ComponentModel
Public Class SM_rpt63Logs
    Inherits JS_Form
    ''' <summary>
    ''' Holds the table returned by the last RunSP call, which Grid mode binds to the grid.
    ''' </summary>
    Private Property DataFR As New DataTable
    ''' <summary>
    ''' Public so that a caller can preset the values Me_Activated restores during drill-down.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        With dgcGrid
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        Dim layout As New JS_BandLayout
        With layout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-created from the data only when the saved band layout produced no
            ' columns, so a stored layout is not overwritten.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .Value = 3
        End With
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub
    Private Sub Print(iReturn As Byte)
        ' A long sales-order selection sets optSO to 0, a value none of the three added items use,
        ' so 0 is what reaches @iSO.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0
        ' Each picker must save its selection successfully. The first failure ends Print before
        ' ParaFR is touched or the procedure runs.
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
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in Grid mode (2). It is passed to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optSO.Value
            .iReport = optObj.Value
            ' Selection texts are joined in a fixed picker order, with no separator added here.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected & AP_Creator1.TextSelected
        End With
        ' Reset first, so that if RunSP throws before assigning, DataFR is an empty table rather
        ' than the previous run's result.
        DataFR = New DataTable
        If Not RunSP() Then Exit Sub
        ' Mode 1 (Print), and any other unmatched value, falls through to the report viewer with
        ' ParaFR. Mode 2 binds the grid and mode 3 opens the pivot.
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is auto-hidden only when there are rows to look at.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim p As New FR_clsPivot
                With p
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Under Option Compare Text this match is case-insensitive. For example, a
                    ' name "SM_frm63Logs" gives "SM_rpt63Logs".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot does not use DataFR. It queries a table whose name is built from
                    ' JS_OutputName, the same value RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_SM_tmp63Logs2]"
                End With
                FR_MenuFR.PivotShow(p)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when a non-null table came back; any exception is caught here, shown to the
    ''' user, and yields False.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt63Logs"
                ' Clears any parameters left from an earlier command before this call's set is
                ' added.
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
                ' @iSO takes the optSO choice (stored as iFilter), and @iObject takes the optObj
                ' choice (stored as iReport).
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' Admin flag, login and menu come from the session and menu state, not from
                ' ParaFR.
                .SqlParaAdd("@IsAdmin", JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataFR = .ReturnDataTable
            End With
            If DataFR IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown Then
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch
            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_SOListed1.Text = ParaFR.SOID
            ' CByte narrows the stored values, so any value above 255 throws here.
            optSO.Value = CByte(ParaFR.iFilter)
            optObj.Value = CByte(ParaFR.iReport)

            ' Cleared before Print runs, so that later activations do not print again. For
            ' example, reactivation after RunSP's error MessageBox closes would otherwise repeat
            ' the print.
            ParaFR.IsThrilldown = False
            ' Replays the mode the caller stored, using the same 1/2/3 meaning as the print-bar
            ' buttons.
            Print(CByte(ParaFR.iReturn))
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            ' Limits the sales-order list to rows where IsParent=0.
            .Listed.Except = "(IsParent=0)"
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' Limits the object list to rows where IsCustomer=1.
            .Listed.Except = "(IsCustomer=1)"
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
            ' The color and size pickers appear only when the application setup enables them. A
            ' hidden picker still takes part in Print.
            .Visible = JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With
        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With
        AP_PeriodDate1.DataLoad()
        IniGrid()
        ' Handlers are attached once, at load, so each button click runs Print a single time.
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
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double-click on a data row. Negative row handles, such as group rows,
        ' are ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim m As New JS_MenuAllow
            ' The OrderID column opens the "SO" menu at that order. Any other column opens the
            ' menu named by the row's TransID at its DocumentID.
            Select Case e.Column.Name
                Case "OrderID"
                    With m
                        .MenuID = "SO"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "OrderID")
                    End With
                Case Else
                    With m
                        .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                    End With
            End Select
            ' Opens the chosen menu and entry as a child window of the main form.
            AP_Menu.MenuMdi(m)
        End If
    End Sub
End Class
