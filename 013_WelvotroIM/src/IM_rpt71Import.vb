' Option Compare Text makes the = and Select Case string tests in this file case-insensitive;
' String.Equals in ClickBef still compares exactly. The form builds an import report from filter
' list controls. Me_Load sets each list up and wires the print bar buttons. Each button goes
' through Print, which checks the filters, copies them into ParaFR and runs the IM_rpt71Import
' stored procedure through RunSP. The result is then shown as a grid, a pivot or a report.
' Double-clicking a grid row opens its source document, and a tab header button prints a label for
' the focused row.
Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SS
Imports Welvotro.SVR

Public Class IM_rpt71Import
    ''' <summary>
    ''' Holds the rows from the last RunSP call and is the grid's data source in grid mode.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Shared filter and report settings: Print fills it, RunSP reads it and the report viewer
    ''' receives it.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    Private Sub IniGrid()
        '--- Master
        dgcGrid.Dock = DockStyle.Fill
        '------
        '--- Detail
        Dim LayoutDetail As JS_BandLayout = New JS_BandLayout
        With LayoutDetail
            ' The menu ID keys the saved band layout, so each menu keeps its own column
            ' arrangement.
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        '------

        With dgbGrid
            ' Columns are generated from the data only when the saved layout defined none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        ' The start date comes from JS_CurrentDate and the end date from the server clock.
        AP_DateTime1.Date1 = JS_CurrentDate
        AP_DateTime1.Date2 = AP_SvrDate()
    End Sub
    
    ''' <summary>
    ''' iReturn picks the output: 2 fills the grid, 3 opens a pivot and any other value, such as 1
    ''' from ClickPrint, opens the report viewer.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Each filter control must accept its entry. The first one that fails stops the print
        ' before any parameter is set.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_TransListed.DataSave Then Exit Sub
        If Not AP_ObjList1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_Local1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_UserListed1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_DateTime1.Date1
            .Date2 = AP_DateTime1.Date2
            .BranchID = AP_Branch1.Text
            .TransID = AP_TransListed.Text
            .ObjectID = AP_ObjList1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_Local1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .SOID = AP_SOListed1.Text
            ' "%" is the same value ClickBef treats as an unset filter, so colour and size are
            ' never narrowed here.
            .ColorID = "%"
            .SizeID = "%"
            .CreatorID = AP_UserListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid mode, and it reaches the stored procedure as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            ' The selected-item texts of all nine filters are joined as the option line of the
            ' printed report.
            .OptionText = AP_Branch1.TextSelected +
                          AP_TransListed.TextSelected +
                          AP_ObjList1.TextSelected +
                          AP_StoreListed1.TextSelected +
                          AP_Local1.TextSelected +
                          AP_ItemGrpListed1.TextSelected +
                          AP_ItemListed1.TextSelected +
                          AP_UserListed1.TextSelected +
                          AP_SOListed1.TextSelected
        End With

        ' A fresh table is set before the query, so a failed run cannot leave the previous result
        ' in DataDetail.
        DataDetail = New DataTable
        ' The stored procedure runs in every mode, including pivot and report, which do not read
        ' DataDetail.
        If Not RunSP() Then Exit Sub

        'Kết xuất dữ liệu
        Select Case iReturn
            Case 2
                '--- Detail
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid '--- Back Input Tab
                ' The filter panel hides only when rows came back, so an empty result leaves the
                ' filters open for another try.
                If dgbGrid.RowCount > 0 Then  '--- Back Input DockPanel
                    DockPanel1.Visibility = DockVisibility.AutoHide
                End If
            Case 3
                Dim objPivot As FR_clsPivot = New FR_clsPivot
                With objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Any "_frm" in the form name becomes "_rpt"; a name without it passes through
                    ' unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Uses the same JS_OutputName passed to the stored procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_IM_tmp71Import]"
                End With
                FR_MenuFR.PivotShow(objPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Any exception is shown to the user in a message box and returns False, so the caller exits.
    ''' </summary>
    Function RunSP() As Boolean
        ' Stays False unless the query returns a table.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt71Import"
                ' JS_SVR is used across calls, so parameters from an earlier command are cleared
                ' first.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", ParaFR.TransID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' A Nothing result also counts as failure, but no message is shown.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Each list control is given the session, the menu and its list ID before first use. The
    ''' Except strings narrow the choices, for example to unlocked users or inventory transaction
    ''' types.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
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

        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With

        With AP_Local1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_UserListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
        End With

        '--- IniGrid
        IniGrid()

        '--- Codes in Report
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Works only when a row is focused. The "SSB" button prints a label for that row's IdentityID,
    ''' using the label printer set up for the logged-in user, and only with print rights.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) _
    Handles tabGrid.CustomHeaderButtonClick
        Dim objRow As DataRow = dgbGrid.GetDataRow(dgbGrid.FocusedRowHandle)
        If objRow Is Nothing Then Exit Sub

        Select Case e.Button.Tag
            Case "SSB"
                If MenuAllow.IsPrt = False Then Exit Sub
                Dim obj As SS_clsIdentityList = New SS_clsIdentityList
                Dim objSetup As SS_clsSetup = New SS_clsSetup
                With objSetup
                    .UserID = JS_LoginID
                    .DataGet()
                End With
                Dim objPara As JS_ParaFR = New JS_ParaFR
                With objPara
                    .ReportID = "SSB"
                    .iReport = 1
                    .iReturn = 0
                    .ReportRowID = objSetup.LabelPrtID
                    .EntryID = objRow("IdentityID")
                End With
                obj.Print(objPara)
        End Select
    End Sub
    ''' <summary>
    ''' Refuses a print when all eight list filters are "%"; the branch and the date range are not
    ''' checked. Every list gets the same alert text, and "Deny" is written to the sender's Tag
    ''' because an event handler cannot return a result.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)
        JS_ErrorPro.Clear()
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso
                AP_ItemListed1.Text.Equals("%") AndAlso
                AP_StoreListed1.Text.Equals("%") AndAlso
                AP_Local1.Text.Equals("%") AndAlso
                AP_SOListed1.Text.Equals("%") AndAlso
                AP_TransListed.Text.Equals("%") AndAlso
                AP_ObjList1.Text.Equals("%") AndAlso
                AP_UserListed1.Text.Equals("%") Then
            Dim STR As String = AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(STR)
            AP_ItemListed1.IsErrorValidate(STR)
            AP_StoreListed1.IsErrorValidate(STR)
            AP_Local1.IsErrorValidate(STR)
            AP_SOListed1.IsErrorValidate(STR)
            AP_TransListed.IsErrorValidate(STR)
            AP_ObjList1.IsErrorValidate(STR)
            AP_UserListed1.IsErrorValidate(STR)
            sender.Tag = "Deny"
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The print bar buttons map to Print modes: ClickPrint uses 1 (report), ClickGrid uses 2
    ''' (grid) and ClickPivot uses 3 (pivot).
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double click of a data row; grid group rows have negative handles and are
        ' skipped. It opens the menu named by the row's TransID at the entry given by its
        ' DocumentID.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim objMenu As JS_MenuAllow = New JS_MenuAllow
            With objMenu
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP_Menu.MenuMdi(objMenu)
        End If
    End Sub

End Class
