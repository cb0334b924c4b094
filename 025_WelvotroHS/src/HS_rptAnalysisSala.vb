' Builds a salary analysis screen. On load it sets up the branch, department, employee and period
' pickers, restores the saved grid layout and groups its columns into captioned bands. Each
' print-bar button calls Print with a mode. Print checks the filters, copies them into ParaFR and
' runs the HS_rptAnalysisSala stored procedure through RunSP. It then binds the result to the
' grid, opens a pivot over an output table, or hands ParaFR to the report viewer.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class HS_rptAnalysisSala
    ''' <summary>
    ''' Replaced on every Print run and bound to the grid only in grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Carries the filter values from Print to RunSP and to the report viewer; its SessionID is
    ''' also given to the three pickers on load.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Restores the grid layout saved under this menu ID, then groups the named columns under five
    ''' header bands.
    ''' </summary>
    Private Sub Grid()
        Dim oBandDate1 As JS_HeaderBand
        Dim oBandDate2 As JS_HeaderBand
        Dim oBandDate3 As JS_HeaderBand
        Dim oBandDate4 As JS_HeaderBand
        Dim oBandDate5 As JS_HeaderBand

        With dgcGrid
            .Dock = DockStyle.Fill

        End With

        Dim oBandedLayout As New JS_BandedLayout
        With oBandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated only when the saved layout brought none. The bands below look
            ' columns up by these exact names, so they are built only from saved columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without this exit, each Columns("...") lookup below would find no column to add to a
        ' band.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        oBandDate1 = New Libs.JS_HeaderBand
        With oBandDate1
            .Caption = "Lương thời gian"
            ' Bands take visible indexes 4 to 8 in the order they are built, so they appear in
            ' that sequence.
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SalaryAmt1O"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1"))
        End With

        oBandDate2 = New Libs.JS_HeaderBand
        With oBandDate2
            .Caption = "Lương sản phẩm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SalaryAmt2S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2"))
        End With

        oBandDate3 = New Libs.JS_HeaderBand
        With oBandDate3
            ' An empty caption lets the total columns show under an unlabelled band.
            .Caption = ""
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
            .Columns.Add(dgbGrid.Columns("BonusAmt"))
            .Columns.Add(dgbGrid.Columns("Allowance"))
            .Columns.Add(dgbGrid.Columns("IncomeAmt1"))
            .Columns.Add(dgbGrid.Columns("ReduceAmt"))
            .Columns.Add(dgbGrid.Columns("IncomeAmt2"))
        End With

        oBandDate4 = New Libs.JS_HeaderBand
        With oBandDate4
            .Caption = "% Cơ cấu thu nhập"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("OperTL"))
            .Columns.Add(dgbGrid.Columns("SperTL"))
            .Columns.Add(dgbGrid.Columns("AperTL"))
            .Columns.Add(dgbGrid.Columns("TNperTL"))
            .Columns.Add(dgbGrid.Columns("BperT"))
            .Columns.Add(dgbGrid.Columns("AWperTL"))
            .Columns.Add(dgbGrid.Columns("ICperTL"))
        End With

        oBandDate5 = New Libs.JS_HeaderBand
        With oBandDate5
            .Caption = ""
            .VisibleIndex = 8
            .Columns.Add(dgbGrid.Columns("AvgDay"))

        End With

        ' Add up band to bandedview (last) 
        dgbGrid.BandFixed.Caption = "Bộ phận-Nhân viên"
        ' The five bands are added after these two built-in bands are captioned, so they follow
        ' them.
        dgbGrid.BandScroll.Caption = "Tổng công"
        dgbGrid.Bands.Add(oBandDate1)
        dgbGrid.Bands.Add(oBandDate2)
        dgbGrid.Bands.Add(oBandDate3)
        dgbGrid.Bands.Add(oBandDate4)
        dgbGrid.Bands.Add(oBandDate5)

        dgbGrid.BestFitColumns()
    End Sub

    Private Sub ColHide()
        ' With no saved columns the grid takes the data's columns as they come: none to hide by name.
        If dgbGrid.OptionsBehavior.AutoPopulateColumns Then Exit Sub
        With dgbGrid
            ' Option value 1 shows EmpID and EmpName and hides iEmp, value 2 does the reverse, and
            ' any other value hides all three.
            .Columns("iEmp").Visible = AP_Option21.Value = 2
            .Columns("EmpID").Visible = AP_Option21.Value = 1
            .Columns("EmpName").Visible = AP_Option21.Value = 1
        End With
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Runs before validation, so the columns follow the current option even when the run stops
        ' at a failed check.
        ColHide()

        ' Each check exits before ParaFR is touched, so a rejected run leaves the previous
        ' parameters in place.
        If AP_PeriodList1.IsErrorValidate Then Exit Sub
        If Not AP_BranchList.DataSave Then Exit Sub
        If Not AP_DepartmentList.DataSave Then Exit Sub
        If Not AP_EmpList.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            ' Each option gets its own report ID; for example, option 2 gives MenuID followed by
            ' ".2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value
            .PeriodID1 = AP_PeriodList1.PeriodID1
            .PeriodID2 = AP_PeriodList1.PeriodID2
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            .IsBranch = AP_BranchList.IsBranch
            ' True only for grid mode, and sent to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReport = AP_Option21.Value
            .iReturn = _iReturn
            ' The three selection texts are joined with no separator added here.
            .OptionText = AP_BranchList.TextSelected + AP_DepartmentList.TextSelected + AP_EmpList.TextSelected

        End With
        ' If RunSP fails, the exit happens before binding, so the grid keeps showing its earlier
        ' data.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        ' Mode 1 prints, 2 fills the grid and 3 opens a pivot; any other value also goes to the
        ' report viewer.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides when there are rows, to give the grid room, and
                ' stays open when there are none so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim rptPivot As New FR_clsPivot
                With rptPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derived from the form name; for example, "HS_frmX" becomes "HS_rptX", and a
                    ' name without "_frm" stays as it is.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP passes as @OutputName;
                    ' for example, an output name "A" reads [zA_HS_tmpAnalysisSala2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HS_tmpAnalysisSala2]"
                End With
                MenuFR.PivotShow(rptPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Any exception is shown to the user and yields False, so the caller stops. True only
    ''' means a table came back, which may still be empty.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False unless a table comes back.
        Dim r As Boolean = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HS_rptAnalysisSala"
                ' Clears parameters left on the shared command by any earlier call before this
                ' call's parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID1", ParaFR.PeriodID1)
                .SqlParaAdd("@PeriodID2", ParaFR.PeriodID2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' The employee selection is passed as @EmpID.
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then
                r = True
            End If

        Catch ex As Exception
            ' The error text is shown under the form's caption.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return r
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The list and filter IDs are set before the pickers are used, so their lists load for
        ' this menu and session.
        With AP_BranchList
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
        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            ' Only the employee picker gets an extra filter, limiting it to rows where IsQuited is
            ' 0; departments get none.
            .Listed.Except = "(IsQuited=0)"
        End With

        With AP_PeriodList1
            .iPeriodic = 1
            ' The period list is loaded before both ends are set, so the default range is the
            ' single current period.
            .DataLoad()
            .PeriodID1 = JS_PeriodID
            .PeriodID2 = JS_PeriodID
        End With
        ' The grid is built at load, so saved columns exist before the first ColHide call.
        Grid()

        ' The three buttons map to Print modes 1, 2 and 3 through the handlers below.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    ''' <summary>
    ''' Print mode: the report viewer receives ParaFR.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    ''' <summary>
    ''' Grid mode: the result is bound to the grid on this form.
    ''' </summary>
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    ''' <summary>
    ''' Pivot mode: the pivot reads the output table.
    ''' </summary>
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
End Class
