' A report form that collects filters for department, machine category, model, production line,
' machine, shift, item and a date period, then runs the YP_rpt31Flexo stored procedure and shows
' the result. Each print-bar button calls Print with a mode: 1 prints a report, 2 binds the result
' to the band grid, and 3 opens a pivot. Print checks every filter control, copies the choices
' into ParaFR, and then RunSP turns ParaFR into procedure parameters and fills DataRpt. Me_Load
' must configure the list controls and attach the print-bar handlers before any output can run.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports Welvotro.AP
Public Class YP_rpt31Flexo
    ''' <summary>
    ''' Holds the result of the last RunSP; only grid mode binds it to the grid.
    ''' </summary>
    Private Property DataRpt As New DataTable
    ''' <summary>
    ''' Carries the filters to RunSP and to ReportShow; SessionID is read here but never set in this
    ''' class.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

#Region "[ Initial Grid ]"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when the saved band layout created none, so zero
            ' columns gives True.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count > 0, False, True)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#End Region

#Region "[ Print ]"
    Private Sub Print(ByVal iReturn As Byte)
        ' The first filter control that rejects its selection stops Print before ParaFR or DataRpt
        ' changes.
        If AP_DepartListed1.DataSave() = False Then Exit Sub
        If AP_CateListed1.DataSave() = False Then Exit Sub
        If AP_Model1.DataSave() = False Then Exit Sub
        If AP_ProdLine1.DataSave() = False Then Exit Sub
        If AP_MacListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub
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
            ' True only in grid mode, and it is passed to the procedure as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins the six selected texts in this order, adding no separator.
            .OptionText = AP_DepartListed1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected & AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' Cleared first so that a failed run cannot leave an earlier result behind.
        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2 ' view Grid
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result keeps
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 ' Pivot
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "A_frm1" gives the pivot file "A_rpt1".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a server table named from the output name, not DataRpt.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp31Flexo]"
                End With
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                ' Mode 1 and any other value open the printed report.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

#Region "[ Run SQL ]"
    Public Function RunSP() As Boolean
        Dim blnLoaded = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Flexo"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only the period end is sent; Date1 is used by the pivot alone.
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' Generic ParaFR fields carry the filters: ObjGrpID holds the category, AccountID
                ' the model, ItemGrpID the line, and ObjectID the machine.
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                ' Executes the command and returns the rows; a Nothing result leaves blnLoaded
                ' False.
                DataRpt = .ReturnDataTable
            End With
            ' Any exception is shown to the user, then the call returns False and Print exits.
            If DataRpt IsNot Nothing Then blnLoaded = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return blnLoaded
    End Function
#End Region

#Region "[ Me Event ]"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_DepartListed1
            ' Each list control gets the session, menu, a list and filter code, and an Except
            ' expression that narrows its entries.
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD" : .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC" : .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML" : .Listed.FilterID = "EML"
            ' The model filter qualifies IsLocked with the alias M.
            .Listed.Except = "(M.IsLocked=0)"
        End With
        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG" : .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL" : .Listed.FilterID = "EEL"
            ' Machines must be unlocked and also have IsCap set to 1.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI" : .Listed.FilterID = "CLI"
            ' Items are limited to iItem values 7 and 8.
            .Listed.Except = "(iItem IN (7,8))"
        End With
        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad so that the end date always starts as today.
        AP_PeriodDate1.Date2 = Today
        IniGrid()
        ' Handlers are added on Load, so a second Load would make each click print twice.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint : AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
#End Region

#Region "[ Print Bar Event ]"
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
#End Region

#Region "[ Calc Grid Filter ]"
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are group rows, which keep their default look.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case "DevDate"
                ' A date before today gives a negative difference: yesterday gives -1 and turns
                ' Tomato, while today gives 0 and stays plain.
                If DateDiff(DateInterval.Day, Today, e.CellValue) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region

End Class
