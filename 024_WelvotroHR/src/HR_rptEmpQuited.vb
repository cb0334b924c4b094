' Builds a report of employees who have quit, filtered by branch, department, job title, quit list
' and a date period. On load, each list picker is bound to the current session and menu, and the
' grid layout is applied. Each of the three print-bar buttons calls Print with a mode code. Print
' saves the picker selections into the shared ParaFR object, runs the stored procedure through
' RunSP, and then shows the result as a grid, a pivot or a report.
Imports Welvotro.Libs

Public Class HR_rptEmpQuited
    Private Property DataList As New DataTable()
    Private Property ParaFR As New JS_ParaFR()

    ''' <summary>
    ''' Every picker gets the same session and menu ID, so the selections it saves can be matched to
    ''' this session and menu.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_DepartmentList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        With AP_JobtitleList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLHJ"
            .Listed.FilterID = "CLHJ"
            ' Job titles and quit-list entries are limited by the expression (IsLocked=0), while
            ' the department list gets an empty Except.
            .Listed.Except = ("(IsLocked=0)")
        End With
        With AP_QuitListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLHQ"
            .Listed.FilterID = "CLHQ"
            .Listed.Except = ("(IsLocked=0)")
        End With

        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    ''' <summary>
    ''' The saved layout is looked up by menu ID. Columns are auto-populated only when that layout
    ''' created none, so stored columns are not replaced when the data source is set.
    ''' </summary>
    Private Sub GridView()
        Dim grl As New JS_GridLayout
        With grl
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With

        With dgvView
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' The mode codes are 1 for print, 2 for grid and 3 for pivot.
    ''' </summary>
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
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
    End Sub

    Private Sub Print(_iReturn As Byte)
        ' The four selections are saved in order, and the first failure stops Print before any
        ' parameter is set or the procedure runs.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_DepartmentList.DataSave() = False Then Exit Sub
        If AP_JobtitleList.DataSave() = False Then Exit Sub
        If AP_QuitListed1.DataSave() = False Then Exit Sub

        With ParaFR
            .ModuleID = "HR"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_DepartmentList.Text
            .JobID = AP_JobtitleList.Text
            .EntryID = AP_QuitListed1.Text
            .IsBranch = AP_Branch1.IsBranch

            ' Only grid mode asks the procedure to return rows for display.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = 0
            .iReport = 0
            .iReturn = _iReturn
            ' Concatenates the selected text of the four pickers in picker order.
            .OptionText = _
            AP_Branch1.TextSelected + _
            AP_DepartmentList.TextSelected + _
            AP_JobtitleList.TextSelected + _
            AP_QuitListed1.TextSelected
        End With
        ' _ParaFR is the backing field of the auto-property ParaFR, so this passes the object just
        ' filled. A False result stops any display.
        If RunSP(_ParaFR) = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()

            Case 3
                Dim obj As New FR.FR_clsPivot
                With obj
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' Reads a table whose name is built from the same JS_OutputName that RunSP
                    ' passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + _
                    JS_Common.JS_OutputName + "_HR_tmpEmpQuited1]"
                End With
                FR.FR_MenuFR.PivotShow(obj)

            ' Mode 1 and any other code open the report viewer with the filled parameters.
            Case Else
                FR.FR_MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub


    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table. Any exception is shown in a message
    ''' box and gives False.
    ''' </summary>
    Private Function RunSP(_FR As JS_ParaFR) As Boolean
        Dim Ret = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HR_rptEmpQuited"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@DepartID", _FR.DepartID)
                .SqlParaAdd("@JobTitleID", _FR.JobID)
                .SqlParaAdd("@QuitID", _FR.EntryID)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            If DataList IsNot Nothing Then Ret = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return Ret
    End Function

End Class
