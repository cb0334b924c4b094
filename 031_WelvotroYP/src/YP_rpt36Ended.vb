' Collects the period, shift and lookup filters on this form, copies them into ParaFR, runs the
' stored procedure YP_rpt36Ended, and shows the result in one of three ways: as a printed report,
' in the banded grid, or as a pivot. Me_Load must run first, because it configures every lookup
' control and connects the print bar buttons to Print. Print fills ParaFR before RunSP reads it,
' so ParaFR is the state that Print, RunSP and FR_MenuFR share. DataRpt holds the most recent
' procedure result.
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class YP_rpt36Ended
#Region " Declare "
    ''' <summary>
    ''' Replaced on every Print call, and bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Print writes to this, RunSP reads it, and ReportShow receives it. SessionID is read here but
    ''' not assigned in this class.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

#End Region
#Region " Sub "
    ''' <summary>
    ''' The saved band layout is looked up by MenuID and applied before any data is bound.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' If the layout already created columns, auto-population stays off so that binding
            ' DataRpt does not add columns. With zero columns, the grid builds them from the
            ' table.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(iReturn As Byte)
        ' iReturn: 1.Print, 2.Grid, 3.Pivot
        If Not AP_Depart1.DataSave Then Exit Sub
        If Not AP_EmpList1.DataSave Then Exit Sub
        If Not AP_CateListed1.DataSave Then Exit Sub
        If Not AP_Model1.DataSave Then Exit Sub
        If Not AP_ProdLine1.DataSave Then Exit Sub
        If Not AP_MacListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        ' ParaFR fields have generic names. RunSP maps them back, for example ObjGrpID goes to
        ' @MacCateID and AccountID goes to @ModelID.
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is cleared here but is not sent to the procedure.
            .BranchID = ""
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            ' The shift option's EditValue is passed to the procedure as @ShiftCode.
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text

            ' This is True only in grid mode. Print and pivot modes send @IsReturn as False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The selected texts are joined in this order with no separator added here:
            ' department, category, model, line, machine, item, employee.
            .OptionText = AP_Depart1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected & AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected & AP_EmpList1.TextSelected

        End With
        ' This is reset first, so if RunSP fails it leaves an empty table rather than the previous
        ' result.
        DataRpt = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back. With an empty result its
                ' visibility is left unchanged.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                ' The pivot reads a table whose name is built from JS_OutputName, the same value
                ' RunSP passes as @OutputName. For example, "ABC" gives [zABC_YP_tmp36Ended1].
                ' PivotFile replaces "_frm" with "_rpt" in the form Name, so "YP_rpt36Ended" stays
                ' unchanged.
                Dim ClassPivot As New FR_clsPivot With {
                    .MenuID = MenuAllow.MenuID,
                    .PivotTitle = Me.Text,
                .PivotFile = Replace(Name, "_frm", "_rpt"),
                .Date1 = ParaFR.Date1,
                .Date2 = ParaFR.Date2,
                .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp36Ended1]"}

                Call FR_MenuFR.PivotShow(ClassPivot)
            Case Else
                ' Mode 1, and any value other than 2 or 3, passes ParaFR to ReportShow. DataRpt is
                ' not used here.
                Call FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Parameters are cleared before they are added, so values from an earlier call are not sent
    ''' again.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt36Ended"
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
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' The procedure executes here. If it throws, the exception goes to the Catch block
                ' and DataRpt keeps the empty table that Print assigned.
                DataRpt = .ReturnDataTable
            End With

            ' Returns True only when the procedure produced a table. Any exception is shown
            ' and gives False, so Print stops.
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

#End Region

#Region " Event "
    ''' <summary>
    ''' Each lookup receives the session, the menu, matching list and filter IDs, and an Except
    ''' condition string. The string differs per lookup, for example IsQuited=0 for employees and
    ''' IsCap=1 for machines.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bộ phận
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        ' Nhân viên nhận lương
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        ' Loại máy
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC" ' Sử dụng ListID có sẵn
            .Listed.FilterID = "EMC" ' Sử dụng FilterID có sẵn
            .Listed.Except = "(IsLocked=0)"
        End With

        ' Model
        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML" ' Sử dụng ListID có sẵn
            .Listed.FilterID = "EML" ' Sử dụng FilterID có sẵn
            .Listed.Except = "(M.IsLocked=0)"
        End With
        ' Nhóm máy
        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG" ' Sử dụng ListID có sẵn
            .Listed.FilterID = "EMG" ' Sử dụng FilterID có sẵn
            .Listed.Except = "(IsLocked=0)"
        End With
        'Thiết bị
        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL" ' Sử dụng ListID có sẵn
            .Listed.FilterID = "EEL" ' Sử dụng FilterID có sẵn
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        ' Sản phẩm
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI" ' Sử dụng ListID có sẵn
            .Listed.FilterID = "CLI" ' Sử dụng FilterID có sẵn
            .Listed.Except = "(iItem IN (7,8))"
        End With

        ' DataLoad runs first. Date2 is then overwritten with today, so the period always ends on
        ' the load day, while Date1 keeps the value that was loaded.
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date2 = Today
        Call IniGrid()

        ' The handlers are attached once per load. Each button calls Print with its mode number.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf Me.ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf Me.ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf Me.ClickPivot
    End Sub
    Private Sub ClickPrint(sender As Object, e As System.EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As System.EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As System.EventArgs)
        Call Print(3)
    End Sub
#End Region

    ''' <summary>
    ''' Rows with a negative handle, such as group rows, are skipped. Setting both colours to the
    ''' same value gives SalaQty1 cells a solid background instead of a gradient.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        With e
            Select Case e.Column.FieldName
                Case "SalaQty1"
                    .Appearance.BackColor = Color.LightGoldenrodYellow
                    .Appearance.BackColor2 = Color.LightGoldenrodYellow
            End Select
        End With
    End Sub
End Class
