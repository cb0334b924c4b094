' Report form that collects filter choices from branch, object, item-group, item and period
' pickers, runs the IM_rpt81MoveList stored procedure and presents its rows. The print-bar buttons
' call Print with 1, 2 or 3. Print checks every picker, copies their values into ParaFR, then
' calls RunSP, which fills DataDetail. Print then shows the result as a bound grid, a pivot over
' the output table, or a report through FR_MenuFR. Me_Load must run first, because it sets up the
' pickers and grid and wires the buttons. Double-clicking a grid row passes that row's transaction
' and document IDs to MenuMdi.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Base

Public Class IM_rpt81MoveList : Inherits JS_Form
    ''' <summary>
    ''' Holds the rows from the latest RunSP call. Print replaces it before each run, and in grid
    ''' mode it becomes the grid's data source.
    ''' </summary>
    Private Property DataDetail As New DataTable

#Region "Property"
    Private _ParaFR As New JS_ParaFR
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal Value As JS_ParaFR)
            _ParaFR = Value
        End Set
    End Property

#End Region


    Private Sub IniGrid()
        Me.dgcGrid.Dock = DockStyle.Fill

        Dim ls As New JS_BandLayout
        With ls
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated automatically only when the saved band layout defined none, so
            ' a stored layout takes precedence over the result set's columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ls = Nothing
    End Sub
    ''' <summary>
    ''' iReturn picks the output: 2 binds the grid, 3 opens a pivot, and 1 or any other value goes
    ''' to ReportShow.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The first picker whose DataSave returns False stops the whole run before any parameter
        ' is read or any query is sent.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Branch2.DataSave = False Then Exit Sub
        If AP_ObjectList1.DataSave = False Then Exit Sub
        If AP_ObjectList2.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectList1.Text
            .ObjGrpID = AP_ObjectList2.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode and sent as @IsReturn. For example, Print(2) gives True,
            ' while Print(1) and Print(3) give False.
            .IsReturn = iReturn = 2

            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The selected texts of the six pickers are joined in this fixed order, and no
            ' separator is added here.
            .OptionText = AP_Branch1.TextSelected + AP_Branch2.TextSelected + AP_ObjectList1.TextSelected + AP_ObjectList2.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        DataDetail = New DataTable
        ' RunSP reports any exception to the user and returns False, so a failed query ends here.
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so an empty result leaves the
                ' filters open for adjusting.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'Pivot
                Dim myPivot As New FR_clsPivot
                With myPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    'Lay ten Form cho cac luoi Pivot
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName sent as @OutputName. For
                    ' example, "X" gives [zX_IM_tmp81MoveList].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp81MoveList]"
                End With

                FR_MenuFR.PivotShow(myPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Function RunSP() As Boolean
        ' The result stays False unless a non-Nothing table is returned, so Print stops on either
        ' an exception or a missing table.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt81MoveList"
                .SqlParaClear()
                ' SessionID is never set by Print; it comes from whatever ParaFR held when the
                ' form was given it.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID1", ParaFR.ObjectID)
                .SqlParaAdd("@ObjectID2", ParaFR.ObjGrpID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable
            End With
            If DataDetail Is Nothing = False Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function


    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Every picker gets the same session and menu. Paired pickers differ only by ListID and
        ' share one FilterID.
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB1"
            .FilterID = "ADB"
        End With

        With AP_Branch2.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB2"
            .FilterID = "ADB"
        End With
        With AP_ObjectList1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO1"
            .FilterID = "CLO"
        End With

        With AP_ObjectList2.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO2"
            .FilterID = "CLO"
        End With
        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        ' The handlers are attached only after the pickers and grid are configured.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks < 2 Then Exit Sub
        ' Only a double click on a data row continues; negative handles are not data rows.
        If e.RowHandle < 0 Then Exit Sub
        Dim Allow As New JS_MenuAllow
        With Allow
            ' The TransID column supplies the menu to open, and DocumentID the entry within it.
            .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
            .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
        End With
        MenuMdi(Allow)
    End Sub
End Class
