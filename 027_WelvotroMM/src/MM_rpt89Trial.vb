' Builds a production-order report from a set of filter pickers, shown as a printed report, a grid
' or a pivot depending on the button pressed. Load configures each picker and the grid, then wires
' the print bar; every button runs Print, which checks the pickers, copies their values into
' ParaFR and calls RunSP. RunSP feeds ParaFR to the stored procedure and stores the result in
' DataFR, which the grid branch binds. When ParaFR arrives flagged for drill-down, activating the
' form copies its values into the pickers and prints once.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Public Class MM_rpt89Trial : Inherits JS_Form
    Private Property DataFR As New DataTable()
    Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim GridLayout As New JS_BandLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With optMO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            ' Defaults the MO filter to 3, so a fresh form sends @iMO = 3.
            .Value = 3
        End With

        With optTrans
            .ItemClear()
            ' The "all" item carries an empty description, unlike the other two.
            .ItemAdd(1, "Tất cả", "")
            .ItemAdd(2, "Sản xuất", "Sản xuất")
            .ItemAdd(3, "Gia công", "Gia công")
            .Value = 1
        End With
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' A MO entry of 12 or more characters sets the filter to 0, a value none of the three
        ' items uses, and that 0 is what reaches @iMO. It happens before the picker checks, so it
        ' stays even if printing stops below.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0
        ' Any picker whose DataSave fails ends the run before ParaFR is touched; the period and
        ' unit pickers are not checked here.
        If AP_Branch1.DataSave = False Then Return
        If AP_SOListed1.DataSave = False Then Return
        If AP_MPListed1.DataSave = False Then Return
        If AP_MOListed1.DataSave = False Then Return
        If AP_ObjListed1.DataSave = False Then Return
        If AP_StageList1.DataSave = False Then Return
        If AP_RootListed1.DataSave = False Then Return
        If AP_ItemListed1.DataSave = False Then Return
        If AP_Creator1.DataSave = False Then Return

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is always blank; the branch choice travels only through IsBranch and
            ' OptionText.
            .BranchID = ""

            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_RootListed1.Text
            .ItemID = AP_ItemListed1.Text
            .EntryID = AP_UMList1.Text

            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid button (2); print (1) and pivot (3) send False.
            .IsReturn = iReturn = 2
            .IsChecked = optMO.IsChecked

            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            ' Joins the picker captions with no separator; the unit and period pickers are not
            ' part of it.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected +
                AP_MOListed1.TextSelected + AP_StageList1.TextSelected + AP_RootListed1.TextSelected + AP_ItemListed1.TextSelected + AP_Creator1.TextSelected
        End With

        ' RunSP shows the message of any exception and returns False, so a failed query ends here
        ' after that message.
        DataFR = New DataTable
        If Not RunSP() Then Return
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so an empty result leaves it
                ' open for new input.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name, ignoring case: a form named
                    ' MM_frm89Trial gives MM_rpt89Trial.
                    .PivotFile = Replace(Name, "_frm", "_rpt", , , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName passed to the procedure as
                    ' @OutputName, so the pivot reads rows stored under that name.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_MM_tmp89Trial2]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        Dim bResult As Boolean = False
        Try
            With JS_Svr
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rpt89Trial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                .SqlParaAdd("@UMID", ParaFR.EntryID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)

                .SqlParaAdd("@OutputName", JS_OutputName)
                ' Replaces DataFR outright, so the grid never shows rows from an earlier run.
                DataFR = .ReturnDataTable()
            End With

            If DataFR IsNot Nothing Then bResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Runs on every activation but acts only when the drill-down flag is set. Only branch, period,
    ''' SO, MO, MP and the two options are restored; the other pickers keep their values.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = ParaFR.SOID
        AP_MOListed1.Text = ParaFR.MOID
        AP_MPListed1.Text = ParaFR.MPID

        optMO.Value = ParaFR.iFilter
        optMO.IsChecked = ParaFR.IsChecked
        optTrans.Value = ParaFR.iReport

        ' Clearing the flag before Print means later activations, including any caused by windows
        ' Print opens, do not run the report again.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each picker gets the session and menu plus its own list and filter IDs; where set,
        ' Except is an extra condition string passed to the picker.
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(iSOType>0)"
        End With

        With AP_MPListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MP"
            .FilterID = "MP"
        End With

        With AP_MOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MO"
            .FilterID = "MO"
            .Except = ""
        End With

        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With

        With AP_StageList1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLXMS"
            .FilterID = "CLXMS"
        End With

        With AP_RootListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIR"
            .FilterID = "CLI"
            ' The root and item pickers share FilterID "CLI" but differ in list and condition; the
            ' item list also lists 9.
            .Except = "(iItem IN (7,8))"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIF"
            .FilterID = "CLI"
            .Except = "(iItem IN (7,8,9))"
        End With

        With AP_Creator1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADU"
            .FilterID = "ADU"
        End With

        ' The period picker loads before IniGrid and the handlers, so its dates exist before any
        ' button can fire.
        AP_PeriodDate1.DataLoad()
        ' The unit defaults to "KG", which reaches the procedure as @UMID.
        AP_UMList1.Text = "KG"
        IniGrid()

        ' Handlers are added on Load, once per form instance.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
#Region "Handles JS_PrintBar1"
    Private Sub ClickBef(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Old error marks are cleared first so a valid retry shows none.
        JS_ErrorPro.Clear()
        ' Triggers only when all eight pickers are "%"; branch and unit are not part of the test,
        ' so one narrowed picker is enough to pass.
        If AP_SOListed1.Text.Equals("%") AndAlso AP_MPListed1.Text.Equals("%") AndAlso AP_MOListed1.Text.Equals("%") AndAlso
                AP_ObjListed1.Text.Equals("%") AndAlso AP_Creator1.Text.Equals("%") AndAlso AP_RootListed1.Text.Equals("%") AndAlso
                AP_StageList1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") Then
            Dim ShowAlertPanel As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_SOListed1.IsErrorValidate(ShowAlertPanel)
            AP_MPListed1.IsErrorValidate(ShowAlertPanel)
            AP_MOListed1.IsErrorValidate(ShowAlertPanel)
            AP_ObjListed1.IsErrorValidate(ShowAlertPanel)
            AP_Creator1.IsErrorValidate(ShowAlertPanel)
            AP_RootListed1.IsErrorValidate(ShowAlertPanel)
            AP_StageList1.IsErrorValidate(ShowAlertPanel)
            AP_ItemListed1.IsErrorValidate(ShowAlertPanel)
            ' Every picker is marked, then the button's Tag is set to "Deny".
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region

    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Needs a double click on a row with a non-negative handle, which leaves out group rows.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ' This local MenuAllow hides the form's own, so the form's menu settings are
            ' unchanged.
            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                ' The clicked column picks the target: SOID opens menu "SO" and MPID opens menu
                ' "MP", each with that cell's value. Any other column opens the menu named in the
                ' row's TransID with its MOID.
                Select Case e.Column.FieldName
                    Case "SOID"
                        .MenuID = "SO"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
                    Case "MPID"
                        .MenuID = "MP"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
                    Case Else
                        .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
                End Select
            End With
            AP.AP_Menu.MenuMdi(MenuAllow)
        End If
    End Sub
End Class
