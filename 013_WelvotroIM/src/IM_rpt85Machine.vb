' Builds a machine-related inventory report from the picker and period filters on this form. Each
' print button calls Print with a mode, which checks the pickers, copies their values into ParaFR
' and has RunSP call the IM_rpt85Machine stored procedure. The result is then shown as a report, a
' grid bound to the returned table, or a pivot. The pivot reads a server table named from
' JS_OutputName, which the procedure also receives. Double-clicking a grid row opens its source
' document.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP
Imports Welvotro.CL

Public Class IM_rpt85Machine

    ''' <summary>
    ''' Filled by RunSP on each run; bound to the grid only in grid mode (2).
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' SessionID must be set before the form loads, because Me_Load copies it into every picker and
    ''' RunSP passes it to the procedure.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim zGrid As New JS_BandLayout
        With zGrid
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-created only when the saved layout produced none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn picks the output: 1 report, 2 grid, 3 pivot. Any picker whose DataSave fails stops
    ''' the run before ParaFR is changed.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not AP_Branch1.DataSave Then Return
        If Not AP_MachineListed1.DataSave Then Return
        If Not AP_ItemGrpListed1.DataSave Then Return
        If Not AP_ItemListed1.DataSave Then Return
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = CInt(optQty.Value)
            ' Joins the menu and option, so MenuID "M" with option 2 gives "M.2".
            .ReportID = MenuAllow.MenuID + "." + CStr(.iReport)
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ProjID = AP_MachineListed1.Text
            ' Filters this form has no picker for are set to the "%" wildcard.
            .StoreID = "%"
            .AccountID = "%"
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            ' Passed to the procedure as @IsQty, so it is True only for option 1.
            .IsChecked = IIf(.iReport = 1, True, False)
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iFilter = 1
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_MachineListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' RunSP shows any exception's message and returns False when the call fails or yields Nothing;
        ' no output is shown then.
        If Not RunSP() Then Return
        ' The procedure has already run for every mode, so each branch only chooses how its output
        ' is shown.
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' The filter panel auto-hides only when rows came back, so it stays open on an
                    ' empty result.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim zPivot As New FR_clsPivot
                With zPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot depends on the procedure having written this table in the same run
                    ' under the same JS_OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_IM_tmp85Machine2]"
                End With
                FR_MenuFR.PivotShow(zPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the procedure yields a table. An empty table also counts as success.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim iOK As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt85Machine"
                .SqlParaClear()
                ' The procedure receives ProjID as @MachineID, because ParaFR has no machine
                ' field.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@MachineID", ParaFR.ProjID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsQty", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then iOK = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return iOK
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_MachineListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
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
        ' When only quantities are allowed, option 1 is forced and locked.
        If AP_Shared.DefaultIM.IsOnlyQty Then
            optQty.Value = 1
            optQty.Enabled = False
        End If
        AP_PeriodDate1.DataLoad()
        Grid()
        ' These handlers are attached on each Load, and each button maps to one Print mode.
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

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click of a data row. Negative handles, such as group rows, are
        ' skipped.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim aMenuAllow As New JS_MenuAllow
            With aMenuAllow
                ' The row's TransID chooses the menu to open, and its DocumentID chooses the entry
                ' within it.
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(aMenuAllow)
        End If
    End Sub

End Class
