' A report form that gathers filter choices (period, branch, vendor, order, store and report
' option) into ParaFR, runs the OM_rptCompareM stored procedure and shows the result in one of
' three ways. Me_Load sets up the lookup controls and then attaches the print bar handlers. Each
' handler calls Print with a mode: 1 prints the report, 2 fills the grid and 3 opens a pivot.
' Print checks the inputs, fills ParaFR and calls RunSP to load DataDetail before it acts on the
' mode. Double-clicking a grid row opens the entry named by that row's TransID and MOID.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class OM_rptCompareM
#Region "Khai bao bien"
    ''' <summary>
    ''' Holds the table from the last RunSP call, and the grid binds to it in mode 2.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region "Khoi tao, load..."
    Private Sub IniGrid()

        dgcGrid.Dock = DockStyle.Fill
        'Thiet lap layout cho luoi
        Dim bandLayout As New JS_BandLayout
        With bandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data only when the loaded layout defined none;
            ' otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal iReturn As Byte)

        ' Only report option 2 needs an order, which matches AP_OOListed1 being enabled only for
        ' that option.
        If AP_Option21.Value = 2 Then
            If AP_OOListed1.IsErrorValidate("") Then Exit Sub
        End If

        ' The first control whose DataSave fails stops the run before ParaFR is changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_ucStore1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID

            .iReport = AP_Option21.Value
            ' For example, menu "M" with option 2 gives the report ID "M.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport.ToString

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .MOID = AP_OOListed1.Text
            .StoreID = AP_ucStore1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, and RunSP passes it as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = AP_Option31.Value
            .iData = 1
            ' Joins the selected texts in branch, object and store order.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_ucStore1.TextSelected

        End With
        ' A fresh table is set up so the previous result is not reused when this run fails.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so an empty result leaves the
                ' filters in view.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim sPivot As New FR.FR_clsPivot
                With sPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table whose name uses JS_OutputName, the same value RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_OM_tmpCompareM2]"
                End With
                FR.FR_MenuFR.PivotShow(sPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                ' Xac lap lenh
                .SqlText = "OM_rptCompareM"
                .SqlParaClear()
                ' Dua tu lieu vao tham so
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@iStore", ParaFR.iFilter)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' Success depends only on getting a table back; on an exception the message is shown
            ' and False is returned.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Su kien..."
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' Limits the object list to unlocked vendors.
            .Listed.Except = "((IsLocked=0) AND (IsVendor=1))"
        End With

        With AP_OOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            ' Limits the order list to TransID 'OO' and allows one pick, because that single order
            ' is sent as @MOID.
            .Listed.Except = "(TransID='OO')"
            .Listed.IsMultiSelect = False
            .IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        End With

        With AP_ucStore1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            ' Limits the store list to unlocked stores with iStore 1 or 2.
            .Listed.Except = "((IsLocked=0) AND (iStore IN (1,2)))"
        End With

        AP_Option31.Enabled2 = False
        AP_PeriodDate1.DataLoad()
        IniGrid()

        ' The handlers are attached only after the controls are set up, so a click cannot reach
        ' Print before Load ends.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub AP_Option21_ValueChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles AP_Option21.ValueChanged
        AP_OOListed1.Enabled = (AP_Option21.Value = 2)

        ' Option 1 enables the filter option. Option 2 disables it and forces it to 1. Any other
        ' value disables it without resetting its value.
        AP_Option31.Enabled = AP_Option21.Value = 1
        If AP_Option21.Value = 2 Then
            AP_Option31.Value = 1
        End If
    End Sub

#Region "Print Bar..."
    Private Sub ClickPrint(sender As System.Object, e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As System.Object, e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As System.Object, e As System.EventArgs)
        Print(3)
    End Sub
#End Region

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            ' A negative handle means a group row or another non-data row, which has no entry to
            ' open.
            If e.RowHandle >= 0 Then
                Dim mnuOO As New JS_MenuAllow
                With mnuOO
                    .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                    .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "MOID"))
                End With
                AP.AP_Menu.MenuMdi(mnuOO)
            End If
        End If
    End Sub
#End Region

End Class
