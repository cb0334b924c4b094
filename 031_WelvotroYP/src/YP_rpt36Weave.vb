' Runs a filtered report through a stored procedure and shows the result in one of three ways. On
' load, four filter pickers and a period picker are set up, the grid is prepared, and three
' print-bar clicks are wired to Print with modes 1, 2 and 3. Print checks the pickers, copies
' their values into ParaFR and calls RunSP, which fills DataRpt. It then binds DataRpt to the
' grid, opens a pivot, or opens the report viewer.
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking
Imports System.Drawing
Imports Welvotro.AP
Public Class YP_rpt36Weave
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Holds the latest stored-procedure result and is replaced on every Print.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and Load; its SessionID is only read in this class, never assigned.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        Me.dgcGrid.Dock = DockStyle.Fill
        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = Me.dgbGrid
            .Layout()
        End With
        With Me.dgbGrid
            ' Columns are auto-created from the bound table only when the saved layout added none;
            ' a layout with columns keeps binding from adding more.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' Any picker whose DataSave returns False stops the run before parameters are set or the
        ' procedure is called.
        If Me.AP_Branch1.DataSave = False Then Exit Sub
        If Me.AP_Depart1.DataSave = False Then Exit Sub
        If Me.AP_ProdLine1.DataSave = False Then Exit Sub
        If Me.AP_EmpList1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2

            .BranchID = Me.AP_Branch1.Text
            .DepartID = Me.AP_Depart1.Text
            .StaffID = Me.AP_EmpList1.Text
            .ObjGrpID = Me.AP_ProdLine1.Text

            ' Only grid mode sends @IsReturn as True; print and pivot send False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0

            .OptionText = Me.AP_Branch1.TextSelected & Me.AP_Depart1.TextSelected & Me.AP_EmpList1.TextSelected & Me.AP_ProdLine1.TextSelected
        End With

        ' Reset first so a failed run cannot leave an earlier result in place.
        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                Me.dgcGrid.DataSource = DataRpt
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters visible.
                If Me.dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide
            Case 3
                Dim mypvt As New FR.FR_clsPivot
                With mypvt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Each "_frm" in the form name becomes "_rpt", so "AB_frm1" gives "AB_rpt1"; a
                    ' name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name embeds JS_OutputName, the same value RunSP passes as
                    ' @OutputName; an output name "Q" gives [zQ_YP_tmp36Weave].
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp36Weave]"
                End With
                FR.FR_MenuFR.PivotShow(mypvt)
            Case Else
                ' Mode 1, and any value other than 2 or 3, opens the report viewer with ParaFR.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True whenever a table comes back, even an empty one.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt36Weave"
                ' JS_SVR is a shared command object, so its parameters are cleared before adding
                ' this call's nine.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ProdLineID", ParaFR.ObjGrpID)

                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                DataRpt = .ReturnDataTable()

            End With

            ' Any exception is caught, its message is shown and the result stays False, so Print
            ' stops without showing a report.
            If DataRpt IsNot Nothing Then bRunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

        Return bRunSP
    End Function
#Region "Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With Me.AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' Each picker gets the session and menu plus matching list and filter codes; Except
            ' adds a row condition, such as (IsQuited=0) for employees.
            .Listed.ListID = "ADB" : .Listed.FilterID = "ADB"
        End With
        With Me.AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD" : .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        With Me.AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE" : .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With
        With Me.AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG" : .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        Me.AP_PeriodDate1.DataLoad()

        IniGrid()
        ' Handlers are attached during Load, so the buttons act only after the form has loaded.
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
#End Region
End Class
