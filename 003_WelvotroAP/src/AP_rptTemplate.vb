' Print is reached from the print bar's three buttons. It checks the period, fills ParaFR, runs
' the AP_rptTemplate procedure through RunSP, and then shows the result in one of three ways. The
' grid case binds the returned DataList directly. The pivot case hands FR_clsPivot a query on a
' table named from JS_OutputName, and the report case passes ParaFR to FR_MenuFR.ReportShow.
' Me_Load reads the rights and loads the period.
Imports Welvotro.Libs
Imports Welvotro.FR

''' <summary>
''' The pattern of a report screen (menu TEMP1): a period, then the rows of AP_tblTemplate entered in
''' it through AP_rptTemplate, shown on the grid, as a pivot or as a printed report.
''' </summary>
Public Class AP_rptTemplate
    Inherits Libs.JS_Form

    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AP_Menu opens TEMP1 without the rights check: the login's rights on the menu (IsPrt) are read here.
        MenuAllow.UserID = JS_Common.JS_LoginID
        MenuAllow.AllowGet()
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    Private Sub GridView()
        Dim oGridLayout As New JS_GridLayout
        With oGridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .Layout()
        End With
        With dgvView
            ' Columns come from the saved layout when it has any; only an empty layout lets the
            ' grid build its columns from DataList.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    ''' <summary>
    ''' _iReturn: 1 the printed report, 2 the grid, 3 the pivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If AP_PeriodDate1.IsErrorValidate Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            ' The report is looked up by the same ID as the menu.
            .ReportID = MenuAllow.MenuID
            .BranchID = JS_Common.JS_BranchID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' IsReturn is True only for the grid, the one case that uses the table RunSP returns.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            ' Whether printing is allowed comes from the login's rights read in Me_Load.
            .CanPrt = MenuAllow.IsPrt
        End With
        ' Nothing is shown when the procedure throws or returns no table.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name carries JS_OutputName, the same value sent as @OutputName;
                    ' with OutputName "PC01" this reads [zPC01_AP_tmpTemplate].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_AP_tmpTemplate]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_rptTemplate"
                .SqlParaClear()
                ' SessionID is sent as ParaFR holds it; Print does not set it.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' A table, even an empty one, counts as success. A Nothing result returns False, and
            ' so does an exception once its message has been shown.
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
        End Try
    End Function
End Class
