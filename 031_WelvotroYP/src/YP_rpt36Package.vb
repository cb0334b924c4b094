' A report form that filters data through seven list pickers and a date range, then shows the
' result as a printed report, a grid or a pivot. Me_Load sets up each picker with the session,
' menu and list codes, sets the period end to today, lays out the grid and wires the three
' print-bar events. Each event calls Print with a mode number. Print stops unless every picker's
' DataSave is True, copies the filters into ParaFR, then RunSP reads ParaFR to run the stored
' procedure into DataRpt. The chosen mode then binds DataRpt, opens a pivot, or passes ParaFR to
' the report viewer.
Imports DevExpress.XtraEditors

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Base

Public Class YP_rpt36Package
    ''' <summary>
    ''' Holds the last stored-procedure result; Print replaces it with an empty table before each
    ''' run, and only grid mode binds it.
    ''' </summary>
    Private Property DataRpt As New DataTable

    ''' <summary>
    ''' Shared between Print, RunSP and the viewers; its SessionID is read in Me_Load and RunSP but
    ''' never assigned in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        ' The saved band layout for this menu is applied first, so the column count checked below
        ' reflects it.
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data source only when the layout supplied none;
            ' otherwise the layout's columns stay as they are.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)

            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn selects the output: 1 prints the report, 2 fills the grid, 3 opens the pivot; any
    ''' other value also prints. The picker checks run first, so a failed check leaves ParaFR
    ''' unchanged.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        'Kiem tra dieu kien in
        If AP_Depart1.DataSave = False Then Exit Sub
        If AP_EmpList1.DataSave = False Then Exit Sub
        If AP_CateListed1.DataSave = False Then Exit Sub
        If AP_Model1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_MacListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' Branch is never filtered from this form.
            .BranchID = ""
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            ' The shift option is carried as EntryID and sent by RunSP as @ShiftCode.
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' True only for grid mode, so Print(1) and Print(3) pass False to the procedure.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Selected texts are joined with no separator, in an order that differs from the
            ' picker checks above (staff comes last).
            .OptionText = AP_Depart1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected &
                AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected & AP_EmpList1.TextSelected
        End With

        'Chay Stored
        DataRpt = New DataTable()
        ' RunSP shows any exception's message and returns False, so a failed fetch ends the report
        ' here.
        If RunSP() = False Then Exit Sub

        'Xuat in
        Select Case iReturn
            Case 2              'Hiển thị trên lưới

                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result keeps
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3          'Hien thi du lieu PIVOT
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' For a form named "YP_frm36Package" this gives "YP_rpt36Package".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name embeds the same JS_OutputName value that RunSP passes as
                    ' @OutputName; DataRpt itself is not used by the pivot.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp36Package1]"
                End With    'oPivot
                FR_MenuFR.PivotShow(oPivot)
            Case Else       'iReturn=1
                FR_MenuFR.ReportShow(ParaFR)

        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when no exception occurs and ReturnDataTable gives a table; an empty table
    ''' still counts as success.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt36Package"
                ' JS_SVR is a shared object, so earlier parameters are cleared before this call's
                ' parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With    ' JS_SVR
            If DataRpt IsNot Nothing Then bRunSP = True

        Catch ex As Exception
            ' The error is shown with the form's title as caption, and bRunSP stays False.
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Bộ phận
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With    ' AP_Depart1

        'Nhân viên
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With    ' AP_EmpList1

        'Loại máy
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With    ' AP_CateListed1

        'Kiểu máy
        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With    ' AP_Model1

        'Nhóm máy
        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With    ' AP_ProdLine1

        'Máy SX
        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With    ' AP_MacListed1

        'Sản phẩm
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With    ' AP_ItemListed1

        'Thoi gian
        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad so today replaces whatever end date was loaded.
        AP_PeriodDate1.Date2 = Today

        IniGrid()

        ' Handlers are attached here rather than declared, so the print bar responds only after
        ' the filters and grid are set up.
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
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles, such as group rows, are skipped so only data rows are coloured.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "QtyUM1IV"
                ' Both colours match, so the cell gets a solid fill rather than a gradient.
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub
End Class
