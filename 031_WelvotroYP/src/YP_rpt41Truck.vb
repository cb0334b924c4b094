' Builds a report from filter pickers (branch, transaction type, object, truck group, truck), a
' date period and a checkbox, and shows it as a report, a grid or a pivot. A stored procedure
' writes the rows into a table named from JS_OutputName. DataLoad and the pivot then read that
' table, so RunSP must succeed before either runs. Each print-bar button calls Print with a mode:
' 1 opens the report, 2 only refreshes the grid, and 3 opens a pivot. The pickers and the
' procedure share ParaFR.SessionID.
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR

Public Class YP_rpt41Truck
    Private Property DataRpt As DataTable = New DataTable
    Private Property ParaFR As New JS_ParaFR

#Region "Khoi tao"
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        Dim Layout As New JS_BandLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbItem
            .Layout()
        End With

        With dgbItem
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbItem.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            .Listed.Except = "(IsInventory=1)"
        End With

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_ObjTruck1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOT"
            ' This picker has its own list ID but reuses the object picker's "CLO" filter.
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_TruckList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLT"
            .Listed.FilterID = "CLT"
            .Listed.Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()

    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' The pickers are checked in order, and the first DataSave that returns False stops Print
        ' before ParaFR or the procedure is touched.
        If Not AP_Branch1.DataSave() Then Exit Sub

        If Not AP_TransListed.DataSave() Then Exit Sub

        If Not AP_ObjectListed1.DataSave() Then Exit Sub

        If Not AP_ObjTruck1.DataSave() Then Exit Sub

        If Not AP_TruckList1.DataSave() Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .TransID = AP_TransListed.Text
            .ObjectID = AP_ObjectListed1.Text
            ' The truck-group text travels in ObjGrpID and the truck text in EntryID; RunSP sends
            ' them as @ObjTruckID and @TruckID.
            .ObjGrpID = AP_ObjTruck1.Text
            .EntryID = AP_TruckList1.Text
            ' IsReturn is True only in grid mode (2).
            .IsReturn = (iReturn = 2)
            .IsChecked = chkIsMdd.Checked
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The selected texts of all five pickers are joined with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_TransListed.TextSelected & AP_ObjectListed1.TextSelected & AP_ObjTruck1.TextSelected & AP_TruckList1.TextSelected

        End With

        ' The old rows are dropped first, so a failed run leaves DataRpt empty rather than stale.
        DataRpt = New DataTable

        If Not RunSP() Then Exit Sub

        DataLoad()
        Select Case iReturn
            ' Grid mode needs nothing more, because DataLoad has already bound the fresh rows.
            Case 2
            Case 3
                Dim Pivot As New FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' If the form's Name contains no "_frm", it is used unchanged as the pivot
                    ' file name.
                    .PivotFile = Replace(Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp41Truck1]"
                End With
                FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Private Sub DataLoad()
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            ' This is the same output table the procedure filled, read with rows grouped by
            ' object, then ordered by document date, document and item.
            .SqlText = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp41Truck1]
                ORDER BY ObjectID, DocumentDate, DocumentID, ItemID"
            DataRpt = .ReturnDataTable
        End With

        dgcItem.DataSource = DataRpt
        dgbItem.BestFitColumns()

        ' After the data is bound, the dock panel collapses to auto-hide so the grid gets the
        ' space.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Public Function RunSP() As Boolean
        Dim m_bResult As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt41Truck"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", ParaFR.TransID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ObjTruckID", ParaFR.ObjGrpID)
                .SqlParaAdd("@TruckID", ParaFR.EntryID)
                .SqlParaAdd("@IsMdd", ParaFR.IsChecked)
                .SqlParaAdd("@OutputName", JS_OutputName)

                ' The result is whatever ExecNonTrans reports, and it stays False if an exception
                ' is raised before this line.
                m_bResult = .ExecNonTrans
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Any exception is shown to the user and returned as False, so Print exits without loading data.
        Return m_bResult
    End Function

#End Region

#Region "Su kien"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        ' The checkbox starts checked, and Print passes its state to the procedure as @IsMdd.
        chkIsMdd.Checked = True
        ' The handlers are attached after IniGrid, so a click always finds the pickers configured.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

#End Region


End Class
