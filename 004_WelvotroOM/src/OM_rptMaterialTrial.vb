' Lets the user pick a branch, vendors, stores, materials, a period and a filter option, then runs
' the OM_rptMaterialTrial stored procedure and shows the result as a printed report, a grid or a
' pivot. Load sets up the pickers and the grid and wires the print bar buttons. Each button calls
' Print with a mode. Print checks the pickers, fills ParaFR and calls RunSP, which reads ParaFR
' and fills DataDetail, so ParaFR must be filled first.
Option Compare Text
Imports Welvotro.Libs
Public Class OM_rptMaterialTrial : Inherits JS_Form
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are built from the data source only when the band layout produced none, so a
            ' saved layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must accept its selection before its Text is copied into ParaFR below. One
        ' refusal stops the whole print.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = "%"
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid mode sets IsReturn: Print(2) gives True, while Print(1) and Print(3)
            ' give False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = AP_Option31.Value
            .iData = 1
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ' Starting from an empty table means a failed RunSP leaves no rows from the previous run
        ' in DataDetail.
        DataDetail = New DataTable
        ' RunSP returns False when the call throws or gives Nothing, and Print then stops; a thrown
        ' error is shown to the user first.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' The filter panel auto-hides only when rows came back, so it stays open after
                    ' an empty result.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' For this form's name, OM_rptMaterialTrial, there is no "_frm" to replace, so
                    ' PivotFile equals the name unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName prefix that RunSP passes to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_OM_tmpMaterialTrial2]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "OM_rptMaterialTrial"
                ' JS_SVR is shared through JS_Common, so parameters from an earlier call are
                ' cleared before this call's are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)
                ' Parameter names differ from the ParaFR fields: iFilter is sent as @iStore and
                ' ItemID is sent as @MItemID.
                .SqlParaAdd("@iStore", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Text)
        End Try
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ObjListed1
            ' Each picker's list uses the report's SessionID and MenuID, and its Except string
            ' narrows the entries it offers.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsLocked=0) AND (IsVendor=1))"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            .Listed.Except = "((IsLocked=0) AND (iStore IN(1,2)))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((iItem IN (2,7,9)) AND (IsLocked=0))"
        End With
        ' The period and the grid are set up before the handlers are attached, so no button
        ' reaches Print before Load has finished.
        AP_PeriodDate1.DataLoad()
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, New JS_PrintBar.OnClickPrint(AddressOf ClickPrint)
        AddHandler JS_PrintBar1.ClickGrid, New JS_PrintBar.OnClickGrid(AddressOf ClickGrid)
        AddHandler JS_PrintBar1.ClickPivot, New JS_PrintBar.OnClickPivot(AddressOf ClickPivot)
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        ' Mode 1 matches neither case in Print and falls to Case Else, which shows the report
        ' through ReportShow.
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
End Class
