Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.CL
Imports Welvotro.FR

''' <summary>
''' 08/06/2023
''' Hàng đợi công đoạn trước
''' </summary>
Public Class YP_rpt63General
    Private Property Setup As New YP_clsSetup
    Private Property Plan As New YP_clsDailySche
    Private Property ListData As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        ' Dữ liệu trong chứng từ
        Setup.DataGet()
        ' Nạp dữ liệu vào lưới
        dgcList.Dock = DockStyle.Fill
        ' Load thông số lưới
        Dim cl As New JS_BandLayout
        With cl
            .GridID = "YP631"
            .BandGrid = dgbList ' JS_GridBand
            .Layout()       ' Load các thuộc tính sẵn có của lưới
        End With
        With dgbList
            ' Cấu hình tự hiện Bands/Columns (Khi bỏ Layout) Chỉ cho phép 1 trong 2
            With .OptionsBehavior
                ' Columns are created from the data only when the saved layout defined none.
                .AutoPopulateColumns = IIf(dgbList.Columns.Count <= 0, True, False)
                .ReadOnly = True
            End With
        End With                    ' End dgbList
        ' Dữ liệu bộ phận
        Dim clDart As New CL_slkDepartList
        With clDart
            .IsAllow = False
            .Search = slkDepartID
            .DataSet(JS_dtDepart.Copy())
        End With
        slkDepartID.Text = Setup.DepartID
        slkDepartID.Properties.AllowMouseWheel = False
        ' Dữ liệu phân loại máy
        Dim clMac As New EM_slkMacCate
        With clMac
            .Search = slkMacCateID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        slkMacCateID.Text = Setup.MacCateID
        slkMacCateID.Properties.AllowMouseWheel = False
        ' Ngày sản xuất
        cldWorkDate.DateTime = Today
    End Sub
    ''' <summary>
    ''' The shift editor starts with an empty value, so the user must pick day or night before
    ''' anything runs.
    ''' </summary>
    Private Function BefPrint() As Boolean
        BefPrint = False
        JS_ErrorPro.Clear()
        '
        If JS_ErrorValidate(slkMacCateID, "") Or JS_ErrorValidate(slkDepartID, "") Then Return False
        '
        If Not {"1N", "2D"}.Contains(CStr(optShift.EditValue)) Then
            JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return BefPrint
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns False when no daily plan matches the date, department, machine category and shift
    ''' (empty MRowID). Print then stops without a message.
    ''' </summary>
    Private Function GetPlanID() As Boolean
        With Plan.Daily
            ' Only the first three characters of the menu ID become the plan's transaction code,
            ' so the menu ID must be at least three characters long.
            .TransID = MenuAllow.MenuID.Substring(0, 3) ' Chú ý chỗ lấy 3 ký tự đầu quy ước
            .DepartID = slkDepartID.Text
            .MacCateID = slkMacCateID.Text
            .WorkDate = cldWorkDate.Text
            .ShiftCode = CStr(optShift.EditValue)
            .DataGet()
            ' Chứng từ phải đã nhập để tự update
            If .MRowID.Equals("") Then Return False
        End With
        Return True
    End Function
    Private Sub Print(ByVal iReturn As Byte)
        If Not BefPrint() Then Exit Sub
        If Not GetPlanID() Then Exit Sub
        ' Nạp thông số báo cáo
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .DepartID = slkDepartID.Text
            .ObjGrpID = slkMacCateID.Text
            .Date1 = cldWorkDate.DateTime
            .Date2 = cldWorkDate.DateTime
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With
        ' Xử lý công việc rồi cho vào table
        If Not RunSP() Then Exit Sub
        ' 2 shows the grid, 3 shows the pivot, and any other value, such as 1, shows the printed
        ' report.
        Select Case iReturn
            Case 2
                DataLoad()
                tabGrid.SelectedTabPage = page1
                ' The options panel hides only when rows came back, so an empty result leaves the
                ' filters in view.
                If dgbList.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim clFR As New FR.FR_clsPivot
                With clFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' With this form's name, which has no "_frm", the pivot file name is simply
                    ' "YP_rpt63General".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' This table name must match the one the stored procedure builds from
                    ' @OutputName, so RunSP has to run first.
                    .PivotStr = "SELECT * FROM " & "[" & "z" & JS_OutputName & "_YP_tmp63General" & "]"
                End With
                Call FR_MenuFR.PivotShow(clFR)
            Case Else
                Call FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            ' Reads the same output table RunSP fills, so it shows only the last run.
            .SqlText = "SELECT * FROM [" & "z" & JS_OutputName & "_YP_tmp63General] ORDER BY ItemGrpID, ObjectID, OrderID, MItemID"
            ListData = .ReturnDataTable()
        End With
        dgcList.DataSource = ListData
        dgbList.ExpandAllGroups()
    End Sub
    Public Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt63General"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuAllow.MenuID)
            ' MRowID is filled by GetPlanID, so GetPlanID must run before this call.
            .SqlParaAdd("@MRowID", Plan.Daily.MRowID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#Region "Event form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load thông tin in
        Call IniGrid()
        ' Gắn sự kiện gọi in từ cái menu trái
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub


    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' In báo cáo mẫu ĐB
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Xem trên lưới
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region
End Class
