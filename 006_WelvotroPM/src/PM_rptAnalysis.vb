' Collects filter choices (branch, supplier, store, item group, item, color, size, period and
' options), runs the PM_rptAnalysis stored procedure and presents the result. Load configures each
' filter picker, restores the saved pivot and grid layouts, then attaches the print-bar handlers.
' Each print-bar button calls Print with a mode: 2 fills the in-form grid and pivot, 3 opens a
' separate pivot window that reads a server table, and 1 or any other value opens the report.
' Print fills the shared ParaFR, RunSP reads it and stores the rows in DataList, and Print then
' shows them. Double-clicking a grid row opens that row's source document.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid

Public Class PM_rptAnalysis
    Inherits Libs.JS_Form

#Region "Variable"

    ''' <summary>
    ''' Holds the rows from the latest RunSP call. Each successful query replaces it, and only mode
    ''' 2 binds it to the controls.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable
    ''' <summary>
    ''' Print writes this and RunSP reads it. SessionID is never assigned here, so Load and RunSP
    ''' both use whatever value a new JS_ParaFR carries.
    ''' </summary>
    Private Property ParaFR As New Libs.JS_ParaFR

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvGrid
            .Layout()
        End With


        With dgvGrid
            ' Generates columns from the data only when the saved layout supplied none, so a
            ' stored column layout is kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub


    Private Sub Print(ByVal _iReturn As Byte)

        ' Any picker whose DataSave returns False stops the whole run before parameters are built
        ' or the query runs.
        If Not AP_Branch1.DataSave Then Return
        If Not AP_ObjListed1.DataSave Then Return
        If Not AP_StoreListed1.DataSave Then Return
        If Not AP_ItemGrpListed1.DataSave Then Return
        If Not AP_ItemListed1.DataSave Then Return
        If Not AP_ColorListed1.DataSave Then Return
        If Not AP_SizeListed1.DataSave Then Return

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .ObjectID = AP_ObjListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            .IsChecked = AP_ObjListed1.ButtonChecked
            ' True only for mode 2, so the procedure receives @IsReturn = True only when results
            ' are shown inside this form.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt

            .iData = AP_iData1.Value

            .iReport = Me.optObj.Value

            ' Joins the selected-item texts in the same order the pickers were validated.
            .OptionText = (AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_StoreListed1.TextSelected _
                           & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected _
                           & AP_SizeListed1.TextSelected)
        End With


        ' RunSP shows any exception to the user and returns False, so a failed query ends here.
        If Not RunSP() Then Return

        ' Mode 1 and any unexpected value both fall to Case Else and open the report.
        Select Case _iReturn
            Case 2
                PivotGridControl1.DataSource = DataList
                dgcGrid.DataSource = DataList
                dgvGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid

                ' With rows, the filter panel auto-hides to make room for the grid; with no rows
                ' it stays open so the filters can be changed.
                If dgvGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name is built from the output name that RunSP also sends
                    ' as @OutputName. For example, an output name of ABC gives SELECT * FROM
                    ' [zABC_PM_tmpAnalysis2]. DataList is not used in this mode.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_PM_tmpAnalysis2]"
                End With
                FR.FR_MenuFR.PivotShow(clsPivot)

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub


    ''' <summary>
    ''' Returns True only when ReturnDataTable yields a table, even an empty one. An exception is
    ''' shown in a message box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptAnalysis"
                ' Clears parameters left on the shared JS_SVR object by any earlier command, so
                ' only the ones added below are sent.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iData", ParaFR.iData)
                ' The report option is sent as @iObject and the supplier button state as
                ' @IsDebtObj, so these names differ from the ParaFR fields.
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsDebtObj", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataList = .ReturnDataTable()
            End With

            If DataList IsNot Nothing Then
                RunSP = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

#End Region

#Region "Event"


    ''' <summary>
    ''' Each picker gets the same code for ListID and FilterID, plus the session and menu, before it
    ''' loads any list.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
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
            ' Passes an exclusion expression on IsVendor to the supplier picker's list.
            .Listed.Except = "(IsVendor=1)"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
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

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size pickers are hidden when setup turns them off, but Print still
            ' validates them and sends their Text.
            .Visible = Libs.JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = Libs.JS_Common.JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()

        With New AP.AP_PivotLayout
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With

        Grid()

        ' Handlers are attached only at the end of Load, so the print buttons cannot reach Print
        ' before the pickers and layouts are set.
        AddHandler AP_ObjListed1.ButtonClick, AddressOf AP_ObjListed1_ButtonClick
        AddHandler JS_PrintBar1.ClickPrint, AddressOf JS_PrintBar1_ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf JS_PrintBar1_ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf JS_PrintBar1_ClickPivot
    End Sub

    Private Sub AP_ObjListed1_ButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        If AP_ObjListed1.ButtonChecked Then
            AP_ObjListed1.TextTitle = "Nhà cung cấp hóa đơn"
        Else
            AP_ObjListed1.TextTitle = "Nhà cung cấp giao dịch"
        End If
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub


    ''' <summary>
    ''' Acts only on a multi-click over a data row, because a negative RowHandle means a group or
    ''' special row. The grid must contain TransID and DocumentID columns, which become the target
    ''' menu and entry.
    ''' </summary>
    Private Sub dgvGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgvGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim menuAllowRow As New Libs.JS_MenuAllow
                With menuAllowRow
                    .MenuID = dgvGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgvGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP.AP_Menu.MenuMdi(menuAllowRow)
            End If
        End If
    End Sub

#End Region

End Class
