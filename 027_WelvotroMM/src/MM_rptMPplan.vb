' Collects item group, item, color and size filters, runs the MM_rptMPplan stored procedure with
' them, and shows the result as a banded grid, a pivot or a report, depending on which print-bar
' button was clicked. Me_Load configures each filter picker with the session and menu, then calls
' Grid to apply the saved layout and group quantity columns under header bands. Each button calls
' Print with a mode code. Print checks every picker, fills ParaFR, and has RunSP load DataList
' before the mode-specific display. ParaFR and DataList are shared state between Print and RunSP.
Option Compare Text
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Public Class MM_rptMPplan
    Private Property DataList As New DataTable
    Private Property AP_Branch1 As New AP.AP_Branch
    Public Property ParaFR As New JS_ParaFR

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved layout supplied none, so the
            ' first bind still produces a usable grid.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With
        ' The band setup below looks columns up by name, so it is skipped when the layout left the
        ' grid without columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        ' VisibleIndex values 2, 3 and 4 order these three bands among any bands the layout
        ' already created.
        Dim bdHoach_Dinh = New JS_HeaderBand With {.Caption = "Hoạch định", .VisibleIndex = 2}
        With bdHoach_Dinh
            .Columns.Add(dgbGrid.Columns("QtyRQ1"))
            .Columns.Add(dgbGrid.Columns("QtyIVA"))
        End With
        Dim bdDieu_Chinh = New JS_HeaderBand With {.Caption = "Điều chỉnh", .VisibleIndex = 3}
        With bdDieu_Chinh
            .Columns.Add(dgbGrid.Columns("QtyIVB"))
            .Columns.Add(dgbGrid.Columns("QtySM"))
            .Columns.Add(dgbGrid.Columns("QtyPM"))
            .Columns.Add(dgbGrid.Columns("QtyMM"))
            .Columns.Add(dgbGrid.Columns("QtyMF"))
        End With
        Dim bdCanMuaSXGC = New JS_HeaderBand With {.Caption = "Cần Mua/SX/GC", .VisibleIndex = 4}
        With bdCanMuaSXGC
            .Columns.Add(dgbGrid.Columns("QtyIBA"))
        End With
        dgbGrid.Bands.Add(bdHoach_Dinh)
        dgbGrid.Bands.Add(bdDieu_Chinh)
        dgbGrid.Bands.Add(bdCanMuaSXGC)

        dgbGrid.BestFitColumns()
    End Sub

    Private Sub Print(_iReturn As Byte)
        ' Each picker must pass DataSave, in this order. The first failure aborts before ParaFR or
        ' DataList is changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ItemGrp.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .ItemGrpID = AP_ItemGrp.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            ' True only for grid mode 2. RunSP passes this to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' The selected texts of the four pickers are joined with no separator.
            .OptionText = AP_ItemGrp.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With
        ' DataList is reset first, so a failed RunSP never leaves the previous result for the
        ' display step.
        DataList = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataList
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows came back, the filter dock panel auto-hides. When the result is empty,
                ' it stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case 3
                ' The pivot queries a table whose name is built from JS_OutputName, the same value
                ' RunSP sends as @OutputName. The pivot therefore shows what the procedure just
                ' wrote.
                Dim para = New FR_clsPivot With {
                    .MenuID = MenuAllow.MenuID,
                    .PivotTitle = Me.Text,
                    .PivotFile = Me.Name,
                    .Date1 = ParaFR.Date1,
                    .Date2 = ParaFR.Date2,
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMPplan]"}
                MenuFR.PivotShow(para)
            Case Else
                ' Mode 1, and any code other than 2 or 3, opens the report with the filled ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Public Function RunSP() As Boolean
        ' Returns True only when the call yields a non-Nothing table. Exceptions are shown in a
        ' message box and give False instead of propagating.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMPplan"
                ' Parameters are cleared before this call's seven are added, so only they go with
                ' the request.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            If Not DataList Is Nothing Then
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Function

#Region "EVENTS"

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub
    ''' <summary>
    ''' Every picker gets the same session and menu. ListID and FilterID pick its list, and Except
    ''' restricts its rows. Grid runs last, after the pickers are set.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADB"
                .FilterID = "ADB"
            End With
        End With
        With AP_ItemGrp
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLIG"
                .FilterID = "CLIG"
                .Except = "(iItem NOT IN (0,3,4,5))"
            End With
        End With
        With AP_ItemListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLI"
                .FilterID = "CLI"
                .Except = "(iItem NOT IN (0,3,4,5))"
            End With
        End With
        With AP_ColorListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLC"
                .FilterID = "CLC"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_SizeListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLIZ"
                .FilterID = "CLIZ"
                .Except = "(IsLocked=0)"
            End With
        End With
        Grid()
    End Sub
    ''' <summary>
    ''' The three print-bar buttons map to Print mode 1 (report), 2 (grid) and 3 (pivot).
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
#End Region

End Class
