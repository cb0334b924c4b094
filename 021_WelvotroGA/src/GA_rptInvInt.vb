' Shows a filtered report as a print report, a banded grid or a pivot view, depending on which
' print bar button is clicked. Load configures the branch and object pickers, restores the grid
' layout and only then attaches the three click handlers. Each click calls Print, which copies the
' filter controls into ParaFR and runs the stored procedure through RunSP. The result is bound to
' the grid or handed to the pivot or report viewer. Double-clicking a grid row opens the document
' that the row came from.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FR
Imports Welvotro.FR.MenuFR
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR.SqlSvr

Public Class GA_rptInvInt
    Inherits JS_Form
#Region"/// Bien toan cuc ///"

    ''' <summary>
    ''' Holds the table from the last RunSP call; it is bound to the grid only in grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region"/// Grid ///"

    ''' <summary>
    ''' Restores the saved layout keyed by MenuID and then groups the named columns into bands
    ''' placed after the fixed and scroll bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Auto-populate is on only when the restored layout brought no columns, so the first
            ' data binding creates them.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without restored columns the named columns used below are not present, so no bands are
        ' built and the grid stays flat.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim cTrans As New JS_HeaderBand
        With cTrans
            .Caption = "Kho"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("StoreID1"))
            .Columns.Add(dgbGrid.Columns("StoreID2"))
        End With

        Dim cTrans1 As New JS_HeaderBand
        With cTrans1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
        End With

        Dim cTrans2 As New JS_HeaderBand
        With cTrans2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With

        Dim cTrans3 As New JS_HeaderBand
        With cTrans3
            .Caption = "Đơn vị tính 3"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("UM3Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM3"))
        End With

        Dim cTrans4 As New JS_HeaderBand
        With cTrans4
            ' The band has an empty caption, so CostAmt sits alone under a blank header at
            ' position 6.
            .Caption = ""
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("CostAmt"))
        End With

        Dim cTrans5 As New JS_HeaderBand
        With cTrans5
            .Caption = "Thông tin hóa đơn"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("InvForm"))
            .Columns.Add(dgbGrid.Columns("InvSeri"))
            .Columns.Add(dgbGrid.Columns("InvNo"))
            .Columns.Add(dgbGrid.Columns("InvDate"))
        End With

        With dgbGrid
            .BandFixed.Caption = "Chứng từ"

            .BandScroll.Caption = "Mặt hàng"
            .Bands.Add(cTrans)

            .Bands.Add(cTrans1)
            .Bands.Add(cTrans2)
            .Bands.Add(cTrans3)
            .Bands.Add(cTrans4)
            .Bands.Add(cTrans5)

            .BestFitColumns()
        End With
    End Sub
#End Region

#Region"/// Sub Function ///"

    ''' <summary>
    ''' The click handlers pass 1 for the report, 2 for the grid and 3 for the pivot; any other
    ''' value also falls through to ReportShow.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If either picker does not confirm its selection, nothing is sent to the server and the
        ' current view is left unchanged.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .ObjectID = AP_ObjListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; RunSP sends this value to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The two selection texts are joined with no separator.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected
        End With

        ' The table is cleared before every run, and RunSP replaces it with the server result.
        DataDetail = New DataTable
        If Not RunSP Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' With rows present the filter panel auto-hides; with none it stays open so the
                ' filters can be changed and run again.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim cPivot As New FR_clsPivot
                With cPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Swaps "_frm" for "_rpt" in the form name to pick the pivot layout file; a
                    ' name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the work table that the procedure fills for @OutputName; if
                    ' JS_OutputName were "ABC", the query would read [zABC_GA_tmpInvInt].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvInt]"
                End With
                PivotShow(cPivot)
            Case Else
                ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the call gives back a table. Any exception is shown to the user, which
    ''' leaves the result False and Print stops without changing the view.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvInt"
                ' Clears any parameters left on JS_SVR from an earlier command, so only the eight
                ' parameters below are sent.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region"/// Event ///"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        With AP_Branch1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADB"
                .FilterID = "ADB"
            End With
        End With

        With AP_ObjListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLO"
                .FilterID = "CLO"
                .Except = "(IsLocked=0)"
            End With
        End With

        ' In dual setups the data option defaults to 2 before the period control loads.
        If SetupAP.IsDual Then AP_iData1.Value = 2
        AP_PeriodDate1.DataLoad()

        Grid()

        ' Handlers are attached after Grid() has laid out the grid, so a click cannot reach an
        ' unconfigured grid.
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

    ''' <summary>
    ''' Handles only a double click on a data row; negative row handles, such as group rows, are
    ''' ignored. The row's TransID and DocumentID select the menu and the entry that MenuMdi opens.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim cMenu As New JS_MenuAllow
                With cMenu
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP.AP_Menu.MenuMdi(cMenu)
            End If
        End If
    End Sub
#End Region
End Class
