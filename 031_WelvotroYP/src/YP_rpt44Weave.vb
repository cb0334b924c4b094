' Collects branch, department, employee, production line and period filters, runs the
' YP_rpt44Weave stored procedure, and shows the result in one of three ways. Me_Load sets up the
' four list selectors, the period control and the grid, then routes the print bar's Print, Grid
' and Pivot buttons to Print with modes 1, 2 and 3. Print checks each selector, copies the choices
' into ParaFR and calls RunSP, which fills DataRpt. The result then goes to the grid, a pivot view
' or the report viewer.
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_ConvertLNG
Imports Welvotro.AP

Public Class YP_rpt44Weave
    ''' <summary>
    ''' Replaced on every Print run, and the grid binds to it only in mode 2.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Shared between Print, RunSP and the viewers; SessionID is never assigned here, so whatever
    ''' ParaFR already carries goes to the selectors and the procedure.
    ''' </summary>
    Public Property ParaFR As New Welvotro.Libs.JS_ParaFR

#Region "Khai báo"
#End Region
    ''' <summary>
    ''' Takes column layout from JS_BandLayout, keyed by the menu ID.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim bdgBand = New JS_BandLayout
        With bdgBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are built from the data only when the layout produced none; otherwise
            ' DataRpt fields without a layout column stay hidden.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn 2 shows the grid and 3 the pivot; every other value, including 1 from ClickPrint,
    ''' falls to the report viewer.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The first selector whose DataSave is False stops the run before ParaFR or DataRpt
        ' change.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Depart1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_EmpList1.DataSave = False Then Exit Sub


        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            .ObjGrpID = AP_ProdLine1.Text
            ' True only in grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)

            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Branch1.TextSelected & AP_Depart1.TextSelected & AP_EmpList1.TextSelected & AP_ProdLine1.TextSelected
        End With

        ' Starts from an empty table, so an exception inside RunSP leaves no earlier result
        ' behind.
        DataRpt = New DataTable()
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result keeps
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim objFRP As New FR.FR_clsPivot
                With objFRP
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Swaps "_frm" for "_rpt" in the form name, e.g. "X_frm1" becomes "X_rpt1"; a
                    ' name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "A" this reads [zA_YP_tmp44Weave]; the same name goes to
                    ' the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp44Weave]"
                End With
                FR.FR_MenuFR.PivotShow(objFRP)

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the parameters on the shared JS_SVR on every call. An empty but
    ''' non-Nothing table still counts as success.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt44Weave"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@ProdLineID", ParaFR.ObjGrpID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@UserID", JS_LoginID)

                ' Fixed at 0 for this report.
                .SqlParaAdd("@IsPeriod", 0)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataRpt = .ReturnDataTable
            End With
            If Not DataRpt Is Nothing Then RunSP = True

        Catch ex As Exception
            ' On error the message box uses the form caption as its title, and the function
            ' returns False.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With

        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()
        Call IniGrid()

        ' Handlers are attached only after the selectors and grid are set up.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub
End Class
