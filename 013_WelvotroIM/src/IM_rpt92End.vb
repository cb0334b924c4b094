' A report form that gathers filter choices, runs a stored procedure for inventory balances as of
' an end date, and shows the result in one of three ways. Load sets up each filter list, the
' period and the grid, then connects the print bar's buttons, which call Print with mode 1, 2 or
' 3. Print saves every filter control, copies the choices into ParaFR and calls RunSP, which keeps
' the returned table in DataDetail. Mode 2 binds that table to the grid, mode 3 opens a pivot over
' a server table named from the output name, and any other mode opens the printed report.
Option Compare Text

Imports Welvotro.Libs

Public Class IM_rpt92End
    Inherits JS_Form

    ''' <summary>
    ''' Holds the table from the last RunSP call; only grid mode shows it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Me_Load reads SessionID from this object, so the caller must set it before the form loads.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Applies the layout saved under this menu ID, then lets the grid create its own columns only
    ''' when that layout gave it none.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim Layout As New JS_BandLayout()
        With Layout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' True when the layout added no columns, so the first data binding creates them.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Covers columns from the layout; when there are none yet, Print calls HideCost again
        ' after binding.
        HideCost()
    End Sub
    ''' <summary>
    ''' Quantity-only mode hides the cost columns once the grid has them: the saved layout's at load,
    ''' else those that the first grid run's data brings.
    ''' </summary>
    Private Sub HideCost()
        With dgbGrid
            ' The column-count check keeps the named lookups from running before any columns
            ' exist.
            If AP_Shared.DefaultIM.IsOnlyQty AndAlso .Columns.Count > 0 Then
                .Columns("DCostAmt").Visible = False
                .Columns("DCostUM1").Visible = False
                .Columns("DCostUM2").Visible = False
                .Columns("DCostUM3").Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' iReturn selects the output: 2 is the grid, 3 is the pivot, and any other value (the print
    ''' bar sends 1) is the printed report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Controls save in this order, and the first failure leaves before ParaFR is changed or
        ' the procedure runs.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_AcctListed1.DataSave() = False Then Exit Sub
        If AP_StoreListed1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub
        If AP_Color.DataSave() = False Then Exit Sub
        If AP_Size.DataSave() = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' For example, a menu ID M with option group value 2 gives the report ID "M.2".
            .ReportID = MenuAllow.MenuID & "." & CStr(.iReport)

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_Color.Text
            .SizeID = AP_Size.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1

            'OptionText
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected _
                & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected _
                & AP_ItemListed1.TextSelected & AP_Color.TextSelected _
                & AP_Size.TextSelected

        End With

        ' A failed procedure call ends the run here.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                ' Columns filled in by auto-population exist only after binding, so the cost
                ' columns can be hidden only now.
                HideCost()
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With no rows the filter panel stays open, so the user can change the filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim Para As New FR.FR_clsPivot
                With Para
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named with the same output name that RunSP passes as
                    ' @OutputName, so it depends on what the procedure wrote during this run;
                    ' DataDetail plays no part here.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_IM_tmp92End2]"
                End With
                FR.FR_MenuFR.PivotShow(Para)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Only Date2 is sent, so balances are as of the end date. Any exception is shown to the user
    ''' and leaves the result False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt92End"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' A call that returns no table gives False without a message.
            If DataDetail IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function


    ''' <summary>
    ''' Each filter list gets the session, the menu, and a list and filter code; the handlers are
    ''' then added once for each load.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
            ' Leaves out of the account list the rows that match this filter expression.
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

        With AP_Color
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
        End With

        With AP_Size
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Mode 1 leads to the Case Else branch in Print, which opens the printed report.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
End Class
