' Lets the user pick a period, a branch, two grouping levels and a detail level, and an optional
' filter list for each, then runs the SM_rpt14Pivot stored procedure and shows the result as a
' printed report, a grid or a pivot. Me_Load fills the option groups and grid, Me_Shown sets up
' the three filter lists for the default codes, and each change of a grouping option rebuilds and
' clears its list. Print copies every choice into ParaFR, RunSP sends ParaFR to the server and
' fills DataFR, and Print then sends the result on by button. Option Compare Text makes the Select
' Case string matches case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Public Class SM_rpt14Pivot
    ''' <summary>
    ''' Holds the table from the last RunSP call; Print replaces it with an empty table before each
    ''' run, so a failed run leaves no old rows behind.
    ''' </summary>
    Private Property DataFR As New DataTable
    ''' <summary>
    ''' Shared with the report viewer; its SessionID is copied into the list controls in Me_Load and
    ''' in each Group*Select, so it must be set before the form loads.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
    Private Sub IniOption()
        Dim mCollect As RadioGroupItemCollection

        mCollect = optGroup1.Properties.Items
        mCollect.Clear()
        mCollect.Add(New RadioGroupItem("G0", "Không nhóm cấp 1"))
        mCollect.Add(New RadioGroupItem("G1", "Khu vực"))
        mCollect.Add(New RadioGroupItem("G2", "Tỉnh/Thành phố"))
        mCollect.Add(New RadioGroupItem("G3", "Nhóm khách hàng"))
        mCollect.Add(New RadioGroupItem("G4", "Khách hàng giao dịch"))
        mCollect.Add(New RadioGroupItem("G5", "Khách hàng hóa đơn"))
        mCollect.Add(New RadioGroupItem("G6", "Nhân viên bán hàng"))
        mCollect.Add(New RadioGroupItem("G7", "Nhóm hàng"))
        mCollect.Add(New RadioGroupItem("G8", "Dòng hàng"))
        mCollect.Add(New RadioGroupItem("G9", "Mặt hàng"))
        mCollect.Add(New RadioGroupItem("G10", "Đơn hàng"))
        mCollect.Add(New RadioGroupItem("G11", "Ngày bán"))
        mCollect.Add(New RadioGroupItem("G13", "Tháng"))
        mCollect.Add(New RadioGroupItem("G14", "Quý"))
        mCollect.Add(New RadioGroupItem("G15", "6 tháng"))
        mCollect.Add(New RadioGroupItem("G16", "Năm"))

        mCollect = optGroup2.Properties.Items
        mCollect.Clear()
        mCollect.Add(New RadioGroupItem("G0", "Không nhóm cấp 2"))
        mCollect.Add(New RadioGroupItem("G1", "Khu vực"))
        mCollect.Add(New RadioGroupItem("G2", "Tỉnh/Thành phố"))
        mCollect.Add(New RadioGroupItem("G3", "Nhóm khách hàng"))
        mCollect.Add(New RadioGroupItem("G4", "Khách hàng giao dịch"))
        mCollect.Add(New RadioGroupItem("G5", "Khách hàng hóa đơn"))
        mCollect.Add(New RadioGroupItem("G6", "Nhân viên bán hàng"))
        mCollect.Add(New RadioGroupItem("G7", "Nhóm hàng"))
        mCollect.Add(New RadioGroupItem("G8", "Dòng hàng"))
        mCollect.Add(New RadioGroupItem("G9", "Mặt hàng"))
        mCollect.Add(New RadioGroupItem("G10", "Đơn hàng"))
        mCollect.Add(New RadioGroupItem("G11", "Ngày bán"))
        mCollect.Add(New RadioGroupItem("G12", "Phiếu bán hàng"))
        mCollect.Add(New RadioGroupItem("G13", "Tháng"))
        mCollect.Add(New RadioGroupItem("G14", "Quý"))
        mCollect.Add(New RadioGroupItem("G15", "6 tháng"))
        mCollect.Add(New RadioGroupItem("G16", "Năm"))

        mCollect = optDetail.Properties.Items
        mCollect.Clear()
        mCollect.Add(New RadioGroupItem("G1", "Khu vực"))
        mCollect.Add(New RadioGroupItem("G2", "Tỉnh/Thành phố"))
        mCollect.Add(New RadioGroupItem("G3", "Nhóm khách hàng"))
        mCollect.Add(New RadioGroupItem("G4", "Khách hàng giao dịch"))
        mCollect.Add(New RadioGroupItem("G5", "Khách hàng hóa đơn"))
        mCollect.Add(New RadioGroupItem("G6", "Nhân viên bán hàng"))
        mCollect.Add(New RadioGroupItem("G7", "Nhóm hàng"))
        mCollect.Add(New RadioGroupItem("G8", "Dòng hàng"))
        mCollect.Add(New RadioGroupItem("G9", "Mặt hàng"))
        mCollect.Add(New RadioGroupItem("G10", "Đơn hàng"))
        mCollect.Add(New RadioGroupItem("G11", "Ngày bán"))
        mCollect.Add(New RadioGroupItem("G12", "Phiếu bán hàng"))
        mCollect.Add(New RadioGroupItem("G13", "Tháng"))
        mCollect.Add(New RadioGroupItem("G14", "Quý"))
        mCollect.Add(New RadioGroupItem("G15", "6 tháng"))
        mCollect.Add(New RadioGroupItem("G16", "Năm"))

        ' Defaults: level 1 = G5, level 2 = G12, detail = G9. Me_Shown applies the filter-list
        ' setup for these values.
        optGroup1.EditValue = "G5"
        optGroup2.EditValue = "G12"
        optDetail.EditValue = "G9"
    End Sub
    ''' <summary>
    ''' Sets up AP_Group1List for the level 1 code: list codes get ListID "G1" plus a FilterID and
    ''' title, and codes without a list hide the control. Visible is set True first, so only the
    ''' hiding cases have to change it.
    ''' </summary>
    Private Sub Group1Select()
        With AP_Group1List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID

            ' Example: "G2" gives ListID "G1", FilterID "CLP"; "G13" hides the list. G4, G5 and G6
            ' all use FilterID "CLO" and differ only by title.
            Select Case optGroup1.EditValue
                Case "G0", "G11", "G13", "G14", "G15", "G16"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLZ"
                    .TextTitle = "Khu vực"
                Case "G2"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLP"
                    .TextTitle = "Tỉnh/Thành phố"
                Case "G3"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLOG"
                    .TextTitle = "Nhóm khách hàng"
                Case "G4"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Khách hàng giao dịch"
                Case "G5"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Khách hàng hóa đơn"
                Case "G6"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhân viên bán hàng"
                Case "G7"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLIG"
                    .TextTitle = "Nhóm hàng"
                Case "G8"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLID"
                    .TextTitle = "Dòng hàng"
                Case "G9"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLI"
                    .TextTitle = "Mặt hàng"
                Case "G10"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "SO"
                    .TextTitle = "Đơn hàng"
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same mapping as Group1Select but for level 2, using ListID "G2"; G12 is also hidden here
    ''' because level 2 offers it.
    ''' </summary>
    Private Sub Group2Select()
        With AP_Group2List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID

            Select Case optGroup2.EditValue
                Case "G0", "G11", "G12", "G13", "G14", "G15", "G16"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLZ"
                    .TextTitle = "Khu vực"
                Case "G2"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLP"
                    .TextTitle = "Tỉnh/Thành phố"
                Case "G3"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLOG"
                    .TextTitle = "Nhóm khách hàng"
                Case "G4"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Khách hàng giao dịch"
                Case "G5"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Khách hàng hóa đơn"
                Case "G6"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhân viên bán hàng"
                Case "G7"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLIG"
                    .TextTitle = "Nhóm hàng"
                Case "G8"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLID"
                    .TextTitle = "Dòng hàng"
                Case "G9"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLI"
                    .TextTitle = "Mặt hàng"
                Case "G10"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "SO"
                    .TextTitle = "Đơn hàng"
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same mapping again, driven by the detail option and using ListID "G3".
    ''' </summary>
    Private Sub Group3Select()
        With AP_Group3List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID

            Select Case optDetail.EditValue
                Case "G0", "G11", "G12", "G13", "G14", "G15", "G16"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLZ"
                    .TextTitle = "Khu vực"
                Case "G2"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLP"
                    .TextTitle = "Tỉnh/Thành phố"
                Case "G3"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLOG"
                    .TextTitle = "Nhóm khách hàng"
                Case "G4"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Khách hàng giao dịch"
                Case "G5"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Khách hàng hóa đơn"
                Case "G6"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhân viên bán hàng"
                Case "G7"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLIG"
                    .TextTitle = "Nhóm hàng"
                Case "G8"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLID"
                    .TextTitle = "Dòng hàng"
                Case "G9"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLI"
                    .TextTitle = "Mặt hàng"
                Case "G10"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "SO"
                    .TextTitle = "Đơn hàng"
            End Select
        End With
    End Sub
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        Dim mFormat As New Libs.JS_BandLayout
        With mFormat
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' When the layout gives no columns, the grid builds them from the first bound table.
            ' When it does give columns, only those columns show.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With optObj
            .ItemClear()
            ' Values 1 to 3 are all customers, domestic only and export only; 1 is the default.
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub
    ''' <summary>
    ''' iReturn comes from the print bar: 1 = report, 2 = grid, 3 = pivot. The grouping codes travel
    ''' in ParaFR.ProjID, JobID and CostID, and the filter texts in ItemID, ColorID and SizeID,
    ''' which RunSP maps to the procedure parameters.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The four DataSave checks run in order, and the first False stops the run before ParaFR
        ' is touched.
        If AP_Branch1.DataSave = False Then Return
        If AP_Group1List.DataSave = False Then Return
        If AP_Group2List.DataSave = False Then Return
        If AP_Group3List.DataSave = False Then Return

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ProjID = optGroup1.EditValue.ToString
            .JobID = optGroup2.EditValue.ToString
            .CostID = optDetail.EditValue.ToString
            .ItemID = AP_Group1List.Text
            .ColorID = AP_Group2List.Text
            .SizeID = AP_Group3List.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid path.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' 0 when level 1 is "G0" (no grouping), otherwise 1; iFilter does the same for level
            ' 2. With the defaults G5 and G12, both are 1.
            .iReport = IIf(optGroup1.EditValue.Equals("G0"), 0, 1)
            .iFilter = IIf(optGroup2.EditValue.Equals("G0"), 0, 1)
            ' Joins the selected texts of the four controls with no separator added.
            .OptionText = AP_Branch1.TextSelected + AP_Group1List.TextSelected + AP_Group2List.TextSelected + AP_Group3List.TextSelected
        End With

        'Kiểm tra dữ liệu
        DataFR = New DataTable
        ' On a failed call RunSP has already shown the message, so nothing is displayed.
        If RunSP() = False Then Return

        Select Case iReturn
            Case 2
                ' Binds the table, opens all groups, and moves to the grid tab. The dock panel
                ' auto-hides only when there are rows, so it stays open after an empty result.
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                ' The pivot reads its data with its own query, not from DataFR. The table name
                ' joins "z", JS_OutputName and "_SM_tmp14Pivot", and the same JS_OutputName goes
                ' to the procedure as @OutputName.
                Dim mPivot As New FR.FR_clsPivot
                With mPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The layout file name comes from the form name. For example, a name
                    ' "SM_frm14Pivot" gives "SM_rpt14Pivot".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_SM_tmp14Pivot]"
                End With
                FR.FR_MenuFR.PivotShow(mPivot)
            Case Else
                ' The report path hands the whole ParaFR to the viewer.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select


    End Sub
    ''' <summary>
    ''' Returns False when the call throws, after showing the error message. A non-null table
    ''' counts as success even with zero rows.
    ''' </summary>
    Function RunSP() As Boolean
        Dim mReturn As Boolean = False
        Try
            ' JS_SVR is a shared command object, so SqlParaClear must run before adding
            ' parameters, or values from an earlier call would stay in the list.
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt14Pivot"
                .SqlParaClear()

                '----- Các thông số của báo cáo
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@Option1ID", ParaFR.ProjID)
                .SqlParaAdd("@Option2ID", ParaFR.JobID)
                .SqlParaAdd("@Option3ID", ParaFR.CostID)
                .SqlParaAdd("@Group1ID", ParaFR.ItemID)
                .SqlParaAdd("@Group2ID", ParaFR.ColorID)
                .SqlParaAdd("@Group3ID", ParaFR.SizeID)
                ' The customer scope is read straight from optObj, not from ParaFR.
                .SqlParaAdd("@iObject", optObj.Value)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                '----- Lưu tham số khi chạy báo cáo
                .SqlParaAdd("@IsAdmin", Libs.JS_Common.JS_IsAdmin)
                .SqlParaAdd("@LoginID", Libs.JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)

                DataFR = .ReturnDataTable
            End With
            ' A Nothing result returns False with no message, while an empty table counts as
            ' success.
            If DataFR IsNot Nothing Then mReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return mReturn
    End Function
#Region "[Event]"
    ''' <summary>
    ''' Binds the branch list, loads the period control, builds the options and grid, then wires the
    ''' print bar buttons to Print with modes 1, 2 and 3.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        AP_PeriodDate1.DataLoad()

        IniOption()
        IniGrid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Runs after the defaults set in IniOption, so each filter list matches its default code.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Group1Select()
        Group2Select()
        Group3Select()
    End Sub

    ''' <summary>
    ''' Returns early while IsShowed is False. After that, a new level 1 code rebuilds the list and
    ''' clears its text, because the old selection belongs to a different list.
    ''' </summary>
    Private Sub EditValueChanged1(sender As Object, e As EventArgs) Handles optGroup1.EditValueChanged
        If IsShowed = False Then Return
        Group1Select()
        AP_Group1List.TextClear()
    End Sub

    ''' <summary>
    ''' Same as EditValueChanged1, for level 2 and AP_Group2List.
    ''' </summary>
    Private Sub EditValueChanged2(sender As Object, e As EventArgs) Handles optGroup2.EditValueChanged
        If IsShowed = False Then Return
        Group2Select()
        AP_Group2List.TextClear()
    End Sub

    ''' <summary>
    ''' Same as EditValueChanged1, for the detail level and AP_Group3List.
    ''' </summary>
    Private Sub EditValueChanged3(sender As Object, e As EventArgs) Handles optDetail.EditValueChanged
        If IsShowed = False Then Return
        Group3Select()
        AP_Group3List.TextClear()
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mode 1 runs the procedure, then opens the report viewer.
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mode 2 sets IsReturn and shows the rows in the grid.
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mode 3 runs the procedure, then opens the pivot.
        Print(3)
    End Sub
#End Region


End Class
