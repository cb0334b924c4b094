' A report form that gathers filter choices (departments, machine categories, models, production
' lines, machines, shift, items and a date range) and runs a stored procedure. The procedure fills
' two temp tables, and the form then shows a printed report, loads both tables into read-only
' banded grids, or opens a pivot over the first table. Me_Load sets up the list controls and grid
' layouts and wires the print bar buttons to Print with modes 1, 2 and 3. Print copies the filters
' into ParaFR and runs RunSP only after every list control's DataSave succeeds. DataLoad and the
' pivot read the tables that RunSP produced.
Imports DevExpress.XtraGrid.Views.Base

Public Class YP_rpt32Mbrane
    ''' <summary>
    ''' ItemData and EmpData hold the rows from the last DataLoad and are bound to dgcItem and
    ''' dgcEmp.
    ''' </summary>
    Private Property ItemData As DataTable = New DataTable()
    Private Property EmpData As DataTable = New DataTable()
    ''' <summary>
    ''' Shared by Print, RunSP and the report viewer; SessionID is read from it but never assigned
    ''' in this class.
    ''' </summary>
    Public Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR

    ''' <summary>
    ''' Applies the saved band layouts for both grids, keyed by the menu ID plus "1" or "2".
    ''' </summary>
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        dgcEmp.Dock = DockStyle.Fill

        Dim TN1 As New Libs.JS_BandLayout()
        Dim TN2 As New Libs.JS_BandLayout()
        With TN1
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbItem
            .Layout()
        End With
        With TN2
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbEmp
            .Layout()
        End With
        With dgbItem
            ' Columns are auto-created only when the view still has no columns after Layout, so
            ' saved layout columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With dgbEmp
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' iReturn 2 loads the grids and 3 opens the pivot; 1 and any other value fall to ReportShow.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        ' If any list control fails DataSave, the method stops before ParaFR is changed or the
        ' procedure runs.
        If Not AP_DepartListed1.DataSave Then Exit Sub
        If Not AP_CateListed1.DataSave Then Exit Sub
        If Not AP_Model1.DataSave Then Exit Sub
        If Not AP_ProdLine1.DataSave Then Exit Sub
        If Not AP_MacListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' IsReturn is true only in grid mode.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_DepartListed1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected & AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' When the procedure fails, nothing is shown in any mode.
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                DataLoad()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is auto-hidden only when item rows came back, so an empty
                ' result leaves the filters in view.
                If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim FR As New FR.FR_clsPivot
                With FR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot layout file name comes from the form name with "_frm" replaced by
                    ' "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp32Mbrane1]"
                End With
                Welvotro.FR.FR_MenuFR.PivotShow(FR)
            Case Else
                Call FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Sub DataLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            .SqlText = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp32Mbrane1] ORDER BY MachineID, ShiftSub, ItemID"
            ItemData = .ReturnDataTable()

            .SqlText = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp32Mbrane2] ORDER BY DepartID, ProdLineID, ShiftSub, EmpID"
            EmpData = .ReturnDataTable()
        End With
        dgcItem.DataSource = ItemData
        dgcEmp.DataSource = EmpData
        dgbItem.ExpandAllGroups()
        dgbEmp.ExpandAllGroups()
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt32Mbrane"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
            .SqlParaAdd("@ModelID", ParaFR.AccountID)
            .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
            .SqlParaAdd("@MachineID", ParaFR.ObjectID)
            .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
            .SqlParaAdd("@ItemID", ParaFR.ItemID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Each list control gets the session, the menu, a list and filter code, and an Except
    ''' expression that limits the choices, mostly to unlocked records.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With


        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With


        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            ' Machines are limited to unlocked rows with IsCap=1.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With


        AP_PeriodDate1.DataLoad()
        ' Date2 is set after DataLoad, so the end date starts as today.
        AP_PeriodDate1.Date2 = Today
        IniGrid()

        ' Each print bar button maps to one Print mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' This handler is attached only to dgbItem; it tints the two quantity columns on data rows.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are not data rows, so they keep their default look.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            Case "QtyUM1IV",
             "QtyUM2IV"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case Else

        End Select
    End Sub
End Class
