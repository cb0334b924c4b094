' Runs an inventory trial report. The form collects period, branch, account, store, item group,
' item, color and size filters, copies them into ParaFR, and runs the IM_rpt91Trial stored
' procedure into DataDetail. The result is then shown one of three ways, depending on which
' print-bar button was clicked: a FastReport, the in-form grid, or a pivot. Me_Load must run
' first, because it configures the pickers, prepares the grid and attaches the button handlers
' that lead into Print.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.AP


Public Class IM_rpt91Trial
    Inherits JS_Form
    ''' <summary>
    ''' Holds the table from the latest RunSP call and is replaced on each run; only grid mode binds
    ''' it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable 'Khai báo biến bảng tạm
    ''' <summary>
    ''' Shared filter bag read by RunSP and handed whole to FastReport; its SessionID is read in
    ''' Me_Load and RunSP but not assigned in this class.
    ''' </summary>
    Property ParaFR As New Libs.JS_ParaFR

    
    ''' <summary>
    ''' Applies the saved band layout keyed by the menu ID. Auto-populate is switched on only when
    ''' that layout supplied no columns, so the first data binding then builds the columns from
    ''' DataDetail.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim S As New Libs.JS_BandLayout
        With S
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        S = Nothing
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' At load this only hides columns that came from the layout; with an empty layout it does
        ' nothing until grid mode binds data.
        HideCost()
    End Sub
    ''' <summary>
    ''' Quantity-only mode hides the cost columns once the grid has them: the saved layout's at load,
    ''' else those that the first grid run's data brings.
    ''' </summary>
    Private Sub HideCost()
        With dgbGrid
            ' When only quantities are allowed, every cost and amount column is hidden.
            If DefaultIM.IsOnlyQty AndAlso .Columns.Count > 0 Then
                .Columns("ACostUM1").Visible = False
                .Columns("ACostAmt").Visible = False
                .Columns("BCostUM1").Visible = False
                .Columns("BCostAmt").Visible = False
                .Columns("CCostUM1").Visible = False
                .Columns("CCostAmt").Visible = False
                .Columns("DCostUM1").Visible = False
                .Columns("DCostAmt").Visible = False

                .Columns("ACostUM2").Visible = False
                .Columns("BCostUM2").Visible = False
                .Columns("CCostUM2").Visible = False
                .Columns("DCostUM2").Visible = False


                .Columns("ACostUM3").Visible = False
                .Columns("BCostUM3").Visible = False
                .Columns("CCostUM3").Visible = False
                .Columns("DCostUM3").Visible = False
            End If

        End With
    End Sub
    
    ''' <summary>
    ''' iReturn selects the output: 1 for FastReport, 2 for grid, 3 for pivot; any other value falls
    ''' to FastReport. The pickers are checked in order, and the first one whose DataSave is False
    ''' stops the method before ParaFR is filled or the procedure runs.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        '======================================
        'Kiểm tra trước khi in (nếu cần)
        '======================================
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub

        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_Color.DataSave = False Then Exit Sub
        If AP_Size.DataSave = False Then Exit Sub
        '======================================
        '======================================
        'Gán giá trị cho biến Para truyền đi
        '======================================
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' For example, option group value 2 gives the menu ID followed by ".2", so each report
            ' variant has its own ID.
            .ReportID = MenuAllow.MenuID & "." & .iReport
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
            ' Grid mode is the only mode that sends True as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' Concatenates the pickers' selected texts in the same order as the checks above, for
            ' use as the report's filter caption.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & _
                          AP_ItemGrpListed1.TextSelected & _
                          AP_ItemListed1.TextSelected & AP_Color.TextSelected & AP_Size.TextSelected
        End With
        '======================================
        '======================================
        'Chạy StoreProcedure
        '======================================
        If RunSP() = False Then Exit Sub
        '======================================
        '======================================
        'Chạy chương trình con để in
        '======================================
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                ' Runs again after binding, because auto-populate may only now have created the
                ' cost columns.
                HideCost()
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is tucked away only when rows came back, so an empty result
                ' leaves the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3 'Pivot
                Dim C As New FR.FR_clsPivot
                With C
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derived from the form's Name, with "_frm" replaced by "_rpt"; a name without
                    ' "_frm" is passed unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name embeds the same output name that RunSP
                    ' passes as @OutputName, so the two must stay in step.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmp91Trial2]"
                End With
                FR.FR_MenuFR.PivotShow(C)

            Case Else 'FastReport
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

        '======================================
    End Sub
    ''' <summary>
    ''' Fills the shared JS_SVR command from ParaFR; BranchID is not among the parameters sent. The
    ''' result is True only when a non-null table is returned.
    ''' </summary>
    Function RunSP() As Boolean
        'Purpose: Run StoreProcedure
        RunSP = False
        ' Any exception is shown to the user and the result stays False, so the caller simply stops.
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt91Trial"
                ' Clears parameters left on the shared command object by any earlier call before
                ' this call's parameters are added.
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)

                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)


                .SqlParaAdd("@ColorID", ParaFR.ColorID)

                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                ' The returned table replaces DataDetail even when grid mode is not used.
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
    '=======================================
    '                    MAIN
    '=======================================
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each picker gets the session, the menu ID and a list code; ListID and FilterID use the
        ' same code for every picker.
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Only the account picker gets an Except expression; the other pickers list without
            ' one.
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


        ' The period is loaded and the grid prepared before the handlers are attached, so no click
        ' reaches Print before the pickers are configured.
        AP_PeriodDate1.DataLoad()
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' The three handlers map the print-bar buttons onto Print's modes: print is 1, grid is 2,
    ''' pivot is 3.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

End Class
