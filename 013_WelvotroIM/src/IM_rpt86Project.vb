' Builds a filtered project report: lookup controls collect branch, account, project, item group
' and item filters into ParaFR, a stored procedure produces the data, and the result is shown as a
' printed report, a grid or a pivot. Load points each lookup at the session and menu, then wires
' the print bar's three buttons to Print with 1, 2 or 3. Print validates the lookups, fills
' ParaFR, calls RunSP to replace DataDetail, and branches on the view. Double-clicking a grid row
' opens the document behind it.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Public Class IM_rpt86Project : Inherits JS_Form
    ''' <summary>
    ''' Holds only the table from the latest RunSP call; Print replaces it before every run.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

#Region "Function"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim Layout As New JS_BandLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated automatically only when the saved band layout produced none,
            ' so a stored layout keeps its designed columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' iReturn comes from the click handlers: 1 report, 2 grid, 3 pivot; any value other than 2 or
    ''' 3 falls to the report branch.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        'Kiem tra du lieu luoi
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_OffAcctListed.DataSave Then Exit Sub
        If Not AP_ProjListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = optQty.Value
            ' The option value is appended to the menu ID, so option 1 gives the menu ID followed
            ' by ".1" and picks a different report layout per option.
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ProjID = AP_ProjListed1.Text
            ' The store filter is not exposed on this screen and always matches everything.
            .StoreID = "%"
            .AccountID = AP_OffAcctListed.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            ' Sent to the procedure as @IsQty, so option 1 means quantities only, which Load
            ' forces when DefaultIM.IsOnlyQty is set.
            .IsChecked = IIf(.iReport = 1, True, False)
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid view (2), so the procedure is asked to return rows just when
            ' they are bound to the grid.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iFilter = 1
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected + AP_OffAcctListed.TextSelected + AP_ProjListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        DataDetail = New DataTable
        ' On failure RunSP has already shown the error, so Print exits silently and leaves the
        ' current view unchanged.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                'Xem luoi
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                'Phat sinh du lieu
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                'Xem pivot
                Dim Pivot As New FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name contains JS_OutputName, the same value
                    ' RunSP passes as @OutputName, so it relies on that run having filled the
                    ' table.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_IM_tmp86Project2]"
                End With
                FR_MenuFR.PivotShow(Pivot)

            Case Else
                'Xem report
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when the procedure returned a table; any exception shows its message and
    ''' gives False, and Print shows nothing.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim Ret As Boolean = False
        Try
            With JS_SVR
                ' SqlParaClear runs before the parameters are added, so none left from an earlier
                ' command on JS_SVR are sent with this one.
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt86Project"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@OffAcctID", ParaFR.AccountID)
                .SqlParaAdd("@ProjID", ParaFR.ProjID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsQty", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A returned table counts as success even when it has no rows.
            If DataDetail IsNot Nothing Then Ret = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return Ret
    End Function
#End Region

#Region "Events"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_OffAcctListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' The account lookup gets an extra filter expression on IsParent and IsProj on top of
            ' its list and filter IDs.
            .Listed.Except = "((IsParent=0) AND (IsProj=1))"
        End With

        With AP_ProjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLR"
            .Listed.FilterID = "CLR"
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

        ' Fixes the option at quantities and disables it, so every run sends @IsQty as True.
        If DefaultIM.IsOnlyQty Then
            optQty.Value = 1
            optQty.Enabled = False
        End If

        AP_PeriodDate1.DataLoad()

        Grid()

        'Su kien
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on double-clicks; a negative handle, such as a group row, has no document to
        ' open.
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Exit Sub
            Dim Para As New JS_MenuAllow
            With Para
                ' The row's TransID becomes the menu to open and its DocumentID the entry to show,
                ' so the grid data must include both columns.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP_Menu.MenuMdi(Para)
        End If

    End Sub

#End Region

End Class
