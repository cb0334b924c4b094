' Builds a lot-end inventory report from filter pickers, a period picker and an option group. On
' load, each picker gets the session and menu IDs, and the grid layout and period dates are set
' up. Each print button calls Print with a mode. Print checks every picker, copies the choices
' into ParaFR and runs the IM_rptLotEnd stored procedure through RunSP. The result then goes to
' the read-only grid, a pivot view or the report viewer. Double-clicking a grid row passes that
' row's ItemID to IM_Print.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports Welvotro.CL

Public Class IM_rptLotEnd
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Holds the table from the latest RunSP call. Each run replaces it, and grid mode binds it as
    ''' the grid's data source.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' The same parameter object goes to the report viewer, to IM_Print on a double-click and to
    ''' RunSP for its procedure parameters. Its fields keep the values from the last Print or row
    ''' click.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Each picker gets the same session and menu IDs, paired with its own list and filter ID.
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
        With AP_Series
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLID"
            .Listed.FilterID = "CLID"
        End With
        With AP_LotList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIL"
            .Listed.FilterID = "CLIL"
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
        GridView()

        ' Date2 is assigned after DataLoad, so the period picker opens with the current date as
        ' its end date.
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date2 = JS_CurrentDate

    End Sub
    Private Sub GridView()
        Dim dgvLay As New JS_GridLayout
        With dgvLay
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' Columns are generated from the data only when the saved layout gives the grid no
            ' columns. Otherwise the layout's columns are kept.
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
        ' Only a double-click on a data row opens the item, so header and group rows, which have
        ' negative handles, are ignored.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                ParaFR.iReturn = 2
                ' This overwrites the ItemID filter that Print stored. The next Print reads it
                ' again from the item picker.
                ParaFR.ItemID = CStr(dgvView.GetRowCellValue(e.RowHandle, "ItemID"))
                IM_Print.IM_Local(ParaFR)
            End If
        End If
    End Sub
    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option 2 forces the check box on.
        If AP_Option2Chk1.ValueGrp = 2 Then
            AP_Option2Chk1.IsChecked = True
        End If
    End Sub
    ''' <summary>
    ''' The mode comes from the print bar: 1 prints, 2 fills the grid and 3 opens the pivot.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Stops at the first picker whose DataSave returns False, so the pickers after it are not
        ' checked and nothing runs.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_LotList1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_Series.DataSave = False Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' For example, menu ID "M" with report option 2 gives the report ID "M.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LotList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ProductID = AP_Series.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends True, and RunSP passes it on as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_LotList1.TextSelected
        End With
        ' When RunSP fails, nothing is shown, and ParaFR keeps the values just assigned.
        If RunSP() Then

            Select Case _iReturn
                Case 2
                    dgvControl.DataSource = DataList
                    dgvView.ExpandAllGroups()
                Case 3
                    Dim view As New FR_clsPivot
                    With view
                        .MenuID = MenuAllow.MenuID
                        .PivotTitle = Text
                        .PivotFile = Name
                        ' _ParaFR is the backing field of the ParaFR auto-property, so these reads
                        ' are the values set above.
                        .Date1 = _ParaFR.Date1
                        .Date2 = _ParaFR.Date2
                        ' The table name is built from the same JS_OutputName that RunSP sends as
                        ' @OutputName.
                        .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpLotEnd2]"
                    End With
                    MenuFR.PivotShow(view)
                Case Else
                    MenuFR.ReportShow(_ParaFR)
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Any exception shows its message and returns False, so Print shows nothing.
    ''' </summary>
    Private Function RunSP() As Boolean
        ' Starts as False, so every early Exit Function returns False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptLotEnd"
                ' Clears parameters left on JS_SVR by earlier commands, so they are not sent with
                ' this call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Of the period, only the end date goes to the procedure. Date1 is used only by
                ' the report and the pivot.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LotNo", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@SeriesID", ParaFR.ProductID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' A Nothing table counts as a failure without any message, unlike the exception path.
            If DataList Is Nothing Then Exit Function
            RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Function
        End Try
    End Function


End Class
