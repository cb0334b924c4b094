' Runs an inventory report form: on load it configures five pickers and a period control and lays
' out the grid, and each print-bar button calls Print with a mode. Print validates every picker in
' order, copies the selections into ParaFR, and runs the IM_rptObjectTrial stored procedure
' through RunSP into DataList. It then binds the table to the grid, opens a pivot, or hands ParaFR
' to the report viewer. ParaFR and DataList are the state shared by these steps.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class IM_rptObjectTrial
    Inherits JS_Form

    ''' <summary>
    ''' Replaced by each RunSP call; in grid mode it is bound to dgvControl, so the grid shows the
    ''' latest run.
    ''' </summary>
    Private Property DataList As New DataTable
    Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"

        End With

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' Exclusion expressions are passed to the pickers as literal filter text; the store
            ' picker below uses the same mechanism.
            .Listed.Except = "((IsVendor=1) OR (IsCustomer=1))"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            .Listed.Except = "(iStore IN (1,2,5,6))"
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
        GridView()
        ' When MenuAllow.iSPC is positive, the option is forced on and locked, so the user cannot
        ' clear it.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If
    End Sub

    Private Sub GridView()
        Dim ObjGridLayout As New JS_GridLayout
        With ObjGridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
                ' Columns are generated from the data only when the saved layout supplied none;
                ' for example, a count of 0 gives True and a count of 5 gives False.
                .OptionsBehavior.AutoPopulateColumns = CType(IIf(.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing value option 2 always re-checks the box, so that option never runs unchecked.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    ''' <summary>
    ''' _iReturn selects the output: 1 is the printed report, 2 is the grid, 3 is the pivot. Any
    ''' other value falls to the report branch.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Pickers are saved in a fixed order, and the first failure stops Print before ParaFR is
        ' touched or the procedure runs.
        If Not AP_Branch1.DataSave() Then Return
        If Not AP_ObjectListed1.DataSave() Then Return
        If Not AP_StoreListed1.DataSave() Then Return
        If Not AP_ItemGrpListed1.DataSave() Then Return
        If Not AP_ItemListed1.DataSave() Then Return

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' For example, a MenuID of M with ValueGrp 2 gives the report ID M.2.
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjectListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Colour and size are always the "%" wildcard for the report; RunSP does not send them
            ' to the procedure.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, which is also passed to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iFilter = AP_Option21.Value
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The five pickers' selected texts are joined in picker order with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ObjectListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        If Not RunSP() Then Return

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim PivotFR As New FR_clsPivot
                With PivotFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    ' _ParaFR is the backing field of the ParaFR property, so these are the dates
                    ' just set above.
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads a table whose name is built from the same JS_OutputName sent
                    ' to the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpObjectTrial2]"
                End With
                MenuFR.PivotShow(PivotFR)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        ' Starting at False means every path that does not reach Return True, including the Catch,
        ' reports failure.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = Data.CommandType.StoredProcedure
                .SqlText = "IM_rptObjectTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            ' A thrown exception is shown to the user here; RunSP returns False both on error and
            ' when no table comes back, and Print then stops without showing anything.
            If Not DataList Is Nothing Then Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

End Class
