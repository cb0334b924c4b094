' Builds an inventory report from a branch, a period, and account, store, item-group and item
' filters, then shows the rows as a grid, a pivot or a printed report. Load points each picker at
' its list and lays out the grid. The three print-bar buttons and a drill-down activation all call
' Print with a mode of 1, 2 or 3. Print validates the pickers, copies their values into ParaFR,
' has RunSP fill DataList from the stored procedure, and then hands the result to the view for
' that mode. Double-clicking a grid row opens that row's source document.
Option Compare Text

Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class IM_rptConfirm94


#Region "Khai báo"
    ''' <summary>
    ''' Holds the last table returned by RunSP; Print binds it to the grid in mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Carries the filters and mode between this form and the report and drill-down screens; Print
    ''' overwrites most of its fields before each run.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR


#End Region
#Region "Events"

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form gains focus, so the flag is cleared below to make a
        ' drill-down run only once.
        If Not ParaFR.IsThrilldown Then Exit Sub

        ' Report choices below 3 are raised to 3, so an incoming 1 is shown and used as 3.
        If ParaFR.iReport < 3 Then ParaFR.iReport = 3
        AP_Option2Chk1.ValueGrp = ParaFR.iReport
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        ' Each "<Listed>" marker becomes the "%" wildcard, so "<Listed>" alone turns into "%".
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_StoreListed1.Text = Replace(ParaFR.StoreID, "<Listed>", "%")
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")
        ParaFR.IsThrilldown = False

        ' Reruns the query at once in the display mode the caller asked for.
        Print(ParaFR.iReturn)
    End Sub

    ''' <summary>
    ''' Every picker shares this session and menu but gets its own list and filter ID; DataSave in
    ''' Print depends on these being set.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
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
        ' The starting filter option; Print passes it on as iFilter and as part of ReportID.
        AP_Option21.Value = 1
        AP_PeriodDate1.DataLoad()

        GridView()
    End Sub
    Private Sub GridView()
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' Columns are generated from the data only when the saved layout produced none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Reacts only to double clicks on data rows; a negative handle is not a data row.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ' This local object shadows the form's MenuAllow, so the form's own menu settings stay
        ' unchanged.
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = dgvView.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgvView.GetRowCellValue(e.RowHandle, "DocumentID")
        End With
        AP_Menu.MenuMdi(MenuAllow)
    End Sub
#End Region

#Region "Private"
    ''' <summary>
    ''' Mode 1 opens the printed report, 2 fills the grid and 3 opens a pivot.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        'Kiểm tra
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_AcctListed1.DataSave() = False Then Exit Sub
        If AP_StoreListed1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub

        'Cập nhật tham số
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            .iFilter = AP_Option21.Value
            ' For menu ID "M", report choice 3 and filter 1, the report ID is "M.31".
            .ReportID = MenuAllow.MenuID + "." + CStr(.iReport) + CStr(.iFilter)

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; RunSP sends it to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = 1

            ' Joins the selected text of all five pickers to describe the filters in use.
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + AP_StoreListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        'Truy vấn số liệu
        If RunSP() = False Then Exit Sub

        'Hiển thị từ SP lên giao diện
        If _iReturn = 2 Then
            dgvControl.DataSource = DataList
            dgvView.ExpandAllGroups()
        ElseIf _iReturn = 3 Then
            Dim PivotClass As New FR_clsPivot
            With PivotClass
                .MenuID = MenuAllow.MenuID
                .PivotTitle = Me.Text
                .PivotFile = Me.Name
                .Date1 = _ParaFR.Date1
                .Date2 = _ParaFR.Date2
                ' Reads the table named from JS_OutputName, the same value RunSP sends to the
                ' procedure as @OutputName.
                .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_IM_tmpConfirm941]"
            End With
            MenuFR.PivotShow(PivotClass)
        Else
            ' Mode 1, and any mode other than 2 or 3, opens the report built from ParaFR.
            MenuFR.ReportShow(_ParaFR)
        End If
    End Sub

#End Region
#Region "SQL"
    Private Function RunSP() As Boolean
        ' An exception is shown to the user and leaves the result False; a Nothing result leaves
        ' the result False with no message, and Print then stops quietly.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptConfirm94"
                .SqlParaClear()
                ' Every value comes from ParaFR, so Print must fill it before calling here.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' Replaces DataList on each run, so the grid shows only the latest result.
                DataList = .ReturnDataTable
            End With

            If DataList Is Nothing Then Exit Function
            RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Function
#End Region

End Class
