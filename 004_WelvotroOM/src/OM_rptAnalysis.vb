' Builds an analysis report from filter pickers and shows it as a printed report, a banded grid
' with pivot, or a separate pivot window. Print gathers every picker value into ParaFR, then RunSP
' sends those values to the OM_rptAnalysis stored procedure and stores the result in DataList. The
' chosen mode then decides where the data goes. Me_Load must run first: it sets up the pickers,
' restores the grid layouts and connects the print-bar buttons to Print.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class OM_rptAnalysis
    ''' <summary>
    ''' Last table returned by RunSP; grid mode binds both the pivot and the grid to it.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable
    ''' <summary>
    ''' Filled by Print and read by RunSP; Me_Load also uses its SessionID for every picker.
    ''' </summary>
    Private Property ParaFR As JS_ParaFR = New JS_ParaFR


#Region " Function & Sub "
    ''' <summary>
    ''' Restores the saved pivot and banded-grid layouts, both keyed by the current menu ID.
    ''' </summary>
    Private Sub IniGrid()
        Dim mPivot As AP_PivotLayout = New AP_PivotLayout
        With mPivot
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With

        dgcGrid.Dock = DockStyle.Fill
        Dim nGrid As New JS_BandLayout
        With nGrid
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated only when the saved layout added none, so a stored layout is
            ' not replaced (0 columns gives True).
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' _iReturn is 1 for the printed report, 2 for the grid and 3 for the pivot window; any value
    ''' other than 2 or 3 falls to the printed report.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' The pickers are checked in this order and the first failed DataSave stops the run before
        ' any parameter is set. Hidden color or size pickers are still checked.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode passes @IsReturn as True.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = optPrint.Value
            .iData = 1 'Sau gia công
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With

        ' When the procedure fails or returns nothing, no view is changed.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                PivotGridControl1.DataSource = DataList
                dgcGrid.DataSource = DataList
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'Show pivot
                Dim mPivot As FR_clsPivot = New FR_clsPivot
                With mPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The query reads a table whose name contains the same JS_OutputName that
                    ' RunSP passes as @OutputName, so it depends on that procedure run.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_OM_tmpAnalysis2]"
                End With
                FR_MenuFR.PivotShow(mPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table. Any exception is shown and leaves
    ''' False, and DataList may keep the previous table.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "OM_rptAnalysis"

                ' Clearing first stops parameters from an earlier command from being sent along.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()

            End With
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Each picker gets the session, the menu and its list and filter IDs before the layouts load
    ''' and the buttons are connected.
    ''' </summary>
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
            .Listed.Except = "(IsVendor=1)"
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
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size pickers are shown only when the matching setup flag is on.
            .Visible = JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()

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

    Private Sub dgvGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double-click on a data row. Single clicks and negative handles, such as
        ' group rows, do nothing.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Exit Sub
        ' This local shadows the form's MenuAllow, so opening the document does not change the
        ' form's own menu settings.
        Dim MenuAllow As JS_MenuAllow = New JS_MenuAllow
        With MenuAllow
            .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
        End With
        AP_Menu.MenuMdi(MenuAllow)
    End Sub
End Class
