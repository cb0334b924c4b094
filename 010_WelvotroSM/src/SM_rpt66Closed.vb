' Collects report filters from picker controls and two option groups, stores them in the shared
' ParaFR, runs the SM_rpt66Closed stored procedure and shows the result as a grid, a pivot or a
' report. Me_Load must run first: it configures the pickers and calls Banded to set up the grid
' and options. Each print button calls Print with an output code. Me_Activated replays a
' drill-down request once, using values a caller put into ParaFR. DataFR holds the latest result
' table.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class SM_rpt66Closed
#Region "Private members"
    Private Sub Banded()
        dgcDetail.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = Me.dgbDetail
            .Layout()
        End With
        With dgbDetail
            ' Columns are auto-populated only when the saved layout defined none, so a stored
            ' layout is never overwritten.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .Value = 3
        End With
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With

    End Sub
    ''' <summary>
    ''' iReturn 2 shows the grid, 3 shows a pivot, and any other value shows the report. Pickers are
    ''' checked in order, and the first DataSave that fails stops the run before any query.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Text of 12 or more characters sets the option to 0, which is not one of the values added
        ' in Banded. That 0 is then sent as @iSO.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_SOListed1.DataSave() = False Then Exit Sub
        If AP_ItemRoot1.DataSave() = False Then Exit Sub
        If AP_ObjListed1.DataSave() = False Then Exit Sub
        If AP_Creator1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' RunSP never sends BranchID. Branch scope reaches the procedure only through
            ' IsBranch.
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ProductID = AP_ItemRoot1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid view.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optSO.Value
            .iReport = optObj.Value
            ' Selected texts are joined with no separator.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected + AP_ItemRoot1.TextSelected + AP_Creator1.TextSelected
        End With
        ' Reset first, so a failed RunSP leaves no earlier result behind.
        DataFR = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2  'View Grid
                dgcDetail.DataSource = DataFR
                dgbDetail.ExpandAllGroups()
                tabDetail.SelectedTabPage = pageDetail
                ' The filter panel hides only when rows came back, so an empty result keeps the
                ' filters in view.
                If dgbDetail.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3 'View Pivot
                Dim pivot As New FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The same JS_OutputName is sent as @OutputName in RunSP, so both must refer
                    ' to the same run.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_SM_tmp66Closed]"
                End With
                FR_MenuFR.PivotShow(pivot)

            Case Else   'View report
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

#Region "Properties"
    Private Property DataFR() As DataTable = New DataTable
    ''' <summary>
    ''' Public so a caller can preset drill-down values before the screen is activated.
    ''' </summary>
    Public Property ParaFR() As JS_ParaFR = New JS_ParaFR
    

#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns True only when the procedure returned a table. Any exception is shown to the user
    ''' and leaves the result False, and Print then shows no report.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt66Closed"
                .SqlParaClear()

                ' ProductID is sent as @RItemID, iFilter as @iSO and iReport as @iObject.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' Admin flag and login come from globals, not from ParaFR.
                .SqlParaAdd("@IsAdmin", JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                Me.DataFR = .ReturnDataTable()
            End With

            ' Only Nothing counts as failure, so an empty table still returns True.
            If Me.DataFR Is Nothing = False Then bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Set in Finally, so the result is returned after a caught exception as well.
            RunSP = bReturn
        End Try
    End Function

#End Region

#Region "Events"

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the screen gains focus. The flag is checked here and cleared
        ' below, so a drill-down refresh runs only once.
        If ParaFR.IsThrilldown = False Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        AP_SOListed1.Text = ParaFR.SOID

        optSO.Value = ParaFR.iFilter
        optObj.Value = ParaFR.iReport

        ' Cleared before Print, so a later activation does not repeat the run.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub
    ''' <summary>
    ''' Every picker gets the session, the menu and its list codes, and some also get an Except
    ''' filter expression. After that the period is loaded and Banded builds the grid and options.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"  'Bảng danh sách chọn
            .Listed.FilterID = "ADB" 'Loại bỏ trong điều kiện chọn
        End With

        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"  'Bảng danh sách chọn
            .Listed.FilterID = "SO" 'Loại bỏ trong điều kiện chọn
            .Listed.Except = "(IsParent=0)"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"  'Bảng danh sách chọn
            .Listed.FilterID = "CLO" 'Loại bỏ trong điều kiện chọn
            .Listed.Except = "(IsCustomer=1)"
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"  'Bảng danh sách chọn
            .Listed.FilterID = "ADU" 'Loại bỏ trong điều kiện chọn
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_ItemRoot1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"  'Bảng danh sách chọn
            ' Unlike the other pickers, this one uses a ListID that differs from its FilterID.
            .Listed.FilterID = "CLI" 'Loại bỏ trong điều kiện chọn
            .Listed.Except = "(iItem IN (7,8))"
        End With

        AP_PeriodDate1.DataLoad()
        Banded()
    End Sub
    ''' <summary>
    ''' The grid button passes 2, pivot passes 3 and print passes 1 to Print.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

#End Region

End Class
