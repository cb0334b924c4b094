' Collects a date period, a department and a stage, runs the YP_rpt82General stored procedure, and
' shows the result as a grid, a pivot or a printed report. Loading sets up the grid and both pick
' lists, then wires the print bar's three buttons to Print with modes 1, 2 and 3. Print fills the
' shared ParaFR object, calls RunSP, and displays output only when RunSP returns True. RunSP keeps
' the returned table in ListData, which grid mode binds.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.FR.FR_MenuFR

Public Class YP_rpt82General
    Private Property ListData As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With dgbList
            Dim js As New JS_BandLayout
            With js
                .GridID = MenuAllow.MenuID
                .BandGrid = dgbList
                .Layout()
            End With
            ' Columns are generated from the data only when the saved band layout left the grid
            ' with no columns; otherwise the laid-out columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbList.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        AP_PeriodDate1.DataLoad()
    End Sub

#Region "Print"
    Private Sub Print(ByVal iReturn As Byte)
        ' Both pickers must save successfully before their Text values are read below as DepartID
        ' and StageID.
        If Not AP_Depart1.DataSave() Then Exit Sub
        If Not AP_Stage1.DataSave() Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .DepartID = AP_Depart1.Text
            .StageID = AP_Stage1.Text
            ' Only grid mode (iReturn = 2) sends IsReturn = True to the procedure; print (1) and
            ' pivot (3) send False.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With
        If Not RunSP() Then Exit Sub
        'Kiểu hiển thị trên lưới
        Select Case iReturn
            Case 2
                dgcList.DataSource = ListData
                dgbList.ExpandAllGroups()
                tabGrid.SelectedTabPage = page1
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgbList.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim objPivot As New FR_clsPivot
                With objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "YP_frm82General" would give the pivot file
                    ' "YP_rpt82General".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is "z" plus JS_OutputName plus a fixed suffix, and the same
                    ' JS_OutputName is passed to the procedure as @OutputName in RunSP.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp82General1]"
                End With
                PivotShow(objPivot)
            Case Else
                ReportShow(ParaFR)
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Returns True whenever ReturnDataTable gives back a table, even one with zero rows; Nothing
    ''' leaves it False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            Dim js As JS_SqlSvr = JS_Common.JS_SVR
            With js
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt82General"
                'Default 3 para
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                '--------------------------------------------------
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                ListData = .ReturnDataTable()
                ' Any exception is shown to the user and leaves the result False, so Print stops
                ' after the message.
                If Not ListData Is Nothing Then RunSP = True
            End With
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#Region "Event"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniGrid()
        With AP_Stage1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLXMS"
                .FilterID = "CLXMS"
                ' The stage list is limited to rows with IsLocked=0, while the department list
                ' below is limited to rows with IsDepartment=1.
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_Depart1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLO"
                .FilterID = "CLO"
                .Except = "(IsDepartment=1)"
            End With
        End With

        ' Handlers are attached here at load rather than with Handles, so each button reaches
        ' Print only after this runs.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

#End Region

End Class
