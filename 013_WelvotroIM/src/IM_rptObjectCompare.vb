' A report form that gathers filter choices, runs the stored procedure IM_rptObjectTrial and shows
' the result three ways. On load, five list pickers get the session, menu and list IDs, the period
' picker loads, and the grid layout is applied. Each print-bar button calls Print with a mode: 1
' prints, 2 fills the grid, 3 opens a pivot. Print checks every picker, copies the choices into
' the shared ParaFR, and only then calls RunSP, which reads its parameters back from ParaFR and
' fills DataList.
Imports Welvotro.Libs
Public Class IM_rptObjectCompare
    ''' <summary>
    ''' Holds the table from the last RunSP call; each run replaces it, and grid mode binds it to
    ''' dgvControl.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable
    Public Property ParaFR As New Welvotro.Libs.JS_ParaFR
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB" : .Listed.FilterID = "ADB"
        End With

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO" : .Listed.FilterID = "CLO"
            ' Passes a filter expression on the IsVendor and IsCustomer columns to this picker
            ' through Except.
            .Listed.Except = "((IsVendor=1) OR (IsCustomer=1))"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS" : .Listed.FilterID = "CLS"
            .Listed.Except = "(iStore IN (1,2,5,6))"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG" : .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI" : .Listed.FilterID = "CLI"
        End With

        AP_PeriodDate1.DataLoad()
        GridView()

        ' When iSPC is positive, the option is forced on and its check box locked so the user
        ' cannot clear it.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True : AP_Option2Chk1.EnabledChk = False
        End If
    End Sub


    Private Sub GridView()
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView
            ' Columns are generated automatically only when the applied layout defined none, so a
            ' saved layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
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
    Private Sub AP_Option2Chk1_ValueChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option value 2 always turns the check box on.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' The pickers are checked in order and the first DataSave that fails stops Print before
        ' ParaFR changes or the procedure runs.
        If AP_Branch1.DataSave() = False Then Return
        If AP_ObjectListed1.DataSave() = False Then Return
        If AP_StoreListed1.DataSave() = False Then Return
        If AP_ItemGrpListed1.DataSave() = False Then Return
        If AP_ItemListed1.DataSave() = False Then Return

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' Joins the menu ID and the selected group with a dot, so menu M01 with group 2 gives
            ' "M01.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport.ToString()
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjectListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) sends True; print and pivot both send False to the procedure.
            .IsReturn = CBool(IIf(_iReturn = 2, True, False))
            .iFilter = AP_Option21.Value
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_ObjectListed1.TextSelected & _
                          AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & _
                          AP_ItemListed1.TextSelected
        End With

        ' RunSP takes all its parameters from ParaFR, so it must run after the block above has
        ' filled it.
        If RunSP() = False Then Return
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim Pivot As New Welvotro.FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    ' _ParaFR is the backing field of ParaFR, so these are the dates just set.
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The table name is "z", then JS_OutputName, then a fixed suffix; RunSP sends
                    ' the same JS_OutputName as @OutputName, so both use the same name.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmpObjectTrial2]"
                End With
                FR.MenuFR.PivotShow(Pivot)

            Case Else
                ' Mode 1 and any other value hand ParaFR to the report viewer.
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Private Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptObjectTrial"
                ' JS_SVR is a shared object in JS_Common, so parameters from any earlier call are
                ' cleared before this call adds its own.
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
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            ' Returns True only when a table came back. Any exception is reported and also yields
            ' False, so Print stops without showing the report.
            If DataList IsNot Nothing Then _Return = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return _Return
    End Function
End Class
