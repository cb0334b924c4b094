' Collects filter selections from a set of lookup controls, sends them to the YP_rpt36Split stored
' procedure and shows the result in one of three ways, chosen by the print-bar button pressed.
' Me_Load configures each lookup's list and exclusion filter, sets the period end to today,
' prepares the banded grid and wires the three print-bar events. Each click calls Print with a
' mode: 1 opens the report viewer, 2 binds the returned table to the grid, and 3 opens a pivot
' that queries a table whose name is built from JS_OutputName. ParaFR is shared state: Print fills
' it, RunSP reads it as procedure parameters, and the report viewer receives it.
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.FR
Imports System.Data.SqlClient
Imports Welvotro.SS
Imports Welvotro.SVR
Public Class YP_rpt36Split
    ''' <summary>
    ''' Holds the last procedure result; Print replaces it before every run, and only grid mode
    ''' binds it to a control.
    ''' </summary>
    Private Property DataRpt As New DataTable
    Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        '-----------------------------------------------------------------
        ' New kiểu layout mới
        '-----------------------------------------------------------------
        Dim oB As New JS_BandLayout
        With oB
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        oB = Nothing

        '-----------------------------------------------------------------
        With dgbGrid
            ' Columns are auto-populated only when the band layout defined none, so a stored
            ' layout keeps its own columns while an empty grid shows whatever the procedure
            ' returns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' Every lookup must save its selection before its Text is read; the first one that fails
        ' stops Print before anything is run.
        If Not AP_Depart1.DataSave() Then Return
        If Not AP_EmpList1.DataSave() Then Return
        If Not AP_CateListed1.DataSave() Then Return
        If Not AP_Model1.DataSave() Then Return
        If Not AP_ProdLine1.DataSave() Then Return
        If Not AP_MacListed1.DataSave() Then Return
        If Not AP_ItemListed1.DataSave() Then Return

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            ' ParaFR fields are reused under other names: ObjGrpID carries the machine category,
            ' AccountID the model, ItemGrpID the product line and ObjectID the machine, matching
            ' the parameters set in RunSP.
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            ' The shift option travels as EntryID and reaches the procedure as @ShiftCode.
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' True only for grid mode (2); print and pivot both pass False to @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Depart1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected + AP_ProdLine1.TextSelected + AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected + AP_EmpList1.TextSelected
        End With

        ' Reset so a failed run cannot leave the previous result behind.
        DataRpt = New DataTable
        If Not RunSP() Then Return
        '-----------------------------
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view for another try.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Derived from the form's Name, e.g. a name containing "_frm" becomes the same
                    ' name with "_rpt"; a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads this table itself rather than DataRpt; with JS_OutputName
                    ' "A" the query targets [zA_YP_tmp36Split1].
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_YP_tmp36Split1]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                ' Reached for mode 1 (and any other value); the viewer is given ParaFR, not
                ' DataRpt.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Function RunSP() As Boolean
        Dim oReturn As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt36Split"
                ' JS_SVR is a shared helper, so parameters left over from an earlier call must be
                ' cleared before adding these.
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
            End With

            ' A null result or any exception returns False, and Print then stops without showing
            ' the report.
            If DataRpt IsNot Nothing Then oReturn = True
        Catch ex As Exception
            ' The error is shown under the form's caption and oReturn stays False.
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return oReturn
    End Function

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------
        With AP_Depart1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADD"
                .FilterID = "ADD"
                ' Each Except string limits its lookup's list; here only unlocked departments are
                ' offered.
                .Except = "(IsLocked=0)"
            End With
        End With


        With AP_EmpList1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "HRE"
                .FilterID = "HRE"
                .Except = "(IsQuited=0)"
            End With
        End With


        With AP_CateListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EMC"
                .FilterID = "EMC"
                .Except = "(IsLocked=0)"
            End With
        End With


        With AP_Model1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EML"
                .FilterID = "EML"
                ' The prefixed column name differs from the other lookups' filters.
                .Except = "(M.IsLocked=0)"
            End With
        End With


        With AP_ProdLine1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EMG"
                .FilterID = "EMG"
                .Except = "(IsLocked=0)"
            End With
        End With


        With AP_MacListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "EEL"
                .FilterID = "EEL"
                ' Machines must be both unlocked and flagged IsCap to appear.
                .Except = "((IsLocked=0) AND (IsCap=1))"
            End With
        End With

        With AP_ItemListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLI"
                .FilterID = "CLI"
                .Except = "(iItem IN (7,8))"
            End With
        End With

        ' DataLoad runs first so the Date2 assignment that follows overrides whatever end date it
        ' loaded.
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date2 = Today
        '--------------------------
        IniGrid()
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

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        ' Skips calls with no column and negative row handles, so only data rows are coloured.
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return

        Select Case e.Column.FieldName
            ' Both quantity columns share one fill colour, set for both gradient ends.
            Case "QtyUM1IV", "QtyUM2IV"
                e.Appearance.BackColor = System.Drawing.Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = System.Drawing.Color.LightGoldenrodYellow

            Case Else
        End Select

    End Sub
End Class
