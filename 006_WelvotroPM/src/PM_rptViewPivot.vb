' A report form that lets the user pick two grouping levels and a detail level, choose filter
' values for each, and run the PM_rptViewPivot stored procedure to print the result, show it in a
' grid, or open it as a pivot. Load sets up the branch picker, the period dates, the option lists,
' the grid layout and the print bar handlers. Shown then sets up the three filter lists, and later
' option changes reset only the affected list. Each print bar button calls Print with a mode code;
' Print validates the pickers, packs every choice into ParaFR, runs RunSP and routes the result by
' mode. Option Compare Text makes the Select Case matches on option codes case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Tile
Imports System.Data
Imports Welvotro.Libs

Public Class PM_rptViewPivot
    ''' <summary>
    ''' Fills the three radio groups with code/caption pairs whose codes drive Group1Select,
    ''' Group2Select and Group3Select. The first level has no G12, and the detail level has no G0,
    ''' so detail can't be turned off.
    ''' </summary>
    Private Sub IniOption()
        With optGroup1.Properties.Items
            .Clear()
            .Add(New RadioGroupItem("G0", "Không nhóm cấp 1"))
            .Add(New RadioGroupItem("G1", "Nhà sản xuất (Lô)"))
            .Add(New RadioGroupItem("G2", "Kho nhận hàng"))
            .Add(New RadioGroupItem("G3", "Nhóm đối tượng"))
            .Add(New RadioGroupItem("G4", "Đối tượng giao dịch"))
            .Add(New RadioGroupItem("G5", "Đối tượng hóa đơn"))
            .Add(New RadioGroupItem("G6", "Nhân viên mua hàng"))
            .Add(New RadioGroupItem("G7", "Nhóm hàng"))
            .Add(New RadioGroupItem("G8", "Dòng hàng"))
            .Add(New RadioGroupItem("G9", "Mặt hàng"))
            .Add(New RadioGroupItem("G10", "Đơn đặt hàng"))
            .Add(New RadioGroupItem("G11", "Ngày nhập"))
        End With
        With optGroup2.Properties.Items
            .Clear()
            .Add(New RadioGroupItem("G0", "Không nhóm cấp 2"))
            .Add(New RadioGroupItem("G1", "Nhà sản xuất (Lô)"))
            .Add(New RadioGroupItem("G2", "Kho nhận hàng"))
            .Add(New RadioGroupItem("G3", "Nhóm đối tượng"))
            .Add(New RadioGroupItem("G4", "Đối tượng giao dịch"))
            .Add(New RadioGroupItem("G5", "Đối tượng hóa đơn"))
            .Add(New RadioGroupItem("G6", "Nhân viên mua hàng"))
            .Add(New RadioGroupItem("G7", "Nhóm hàng"))
            .Add(New RadioGroupItem("G8", "Dòng hàng"))
            .Add(New RadioGroupItem("G9", "Mặt hàng"))
            .Add(New RadioGroupItem("G10", "Đơn đặt hàng"))
            .Add(New RadioGroupItem("G11", "Ngày nhập"))
            .Add(New RadioGroupItem("G12", "Phiếu nhập hàng"))
        End With
        With optDetail.Properties.Items
            .Clear()
            .Add(New RadioGroupItem("G1", "Nhà sản xuất (Lô)"))
            .Add(New RadioGroupItem("G2", "Kho nhận hàng"))
            .Add(New RadioGroupItem("G3", "Nhóm đối tượng"))
            .Add(New RadioGroupItem("G4", "Đối tượng giao dịch"))
            .Add(New RadioGroupItem("G5", "Đối tượng hóa đơn"))
            .Add(New RadioGroupItem("G6", "Nhân viên mua hàng"))
            .Add(New RadioGroupItem("G7", "Nhóm hàng"))
            .Add(New RadioGroupItem("G8", "Dòng hàng"))
            .Add(New RadioGroupItem("G9", "Mặt hàng"))
            .Add(New RadioGroupItem("G10", "Đơn đặt hàng"))
            .Add(New RadioGroupItem("G11", "Ngày nhập"))
            .Add(New RadioGroupItem("G12", "Phiếu nhập hàng"))
        End With
        ' These defaults are set during Load, so EditValueChanged fires before IsShowed allows it
        ' to act. The matching lists are set up in Me_Shown instead.
        optGroup1.EditValue = "G5"
        optGroup2.EditValue = "G12"
        optDetail.EditValue = "G9"
    End Sub
    ''' <summary>
    ''' Points the first filter list at list "G1" with the filter that matches the chosen grouping.
    ''' Several codes share filter CLO (G1, G4, G5, G6), so only the title tells them apart for the
    ''' user. SessionID and MenuID are copied on every call, so ParaFR must already hold the
    ''' session.
    ''' </summary>
    Private Sub Group1Select()
        With Me.AP_Group1List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            Select Case optGroup1.EditValue
                ' Ungrouped and date grouping have no list to pick from, so the control is hidden.
                ' Print still checks its DataSave and sends its Text.
                Case "G0", "G11"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhà sản xuất"
                Case "G2"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLS"
                    .TextTitle = "Kho nhập hàng"
                Case "G3"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLOG"
                    .TextTitle = "Nhóm đối tượng"
                Case "G4"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Đối tượng giao dịch"
                Case "G5"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Đối tượng hóa đơn"
                Case "G6"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhân viên mua hàng"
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
                    .Listed.FilterID = "PO"
                    .TextTitle = "Đơn đặt hàng"
                Case "G13"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLID"
                    .TextTitle = "Dòng hàng"
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same mapping as Group1Select but targets list "G2". It also hides for G12, which only the
    ''' second level offers.
    ''' </summary>
    Private Sub Group2Select()
        With Me.AP_Group2List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            Select Case optGroup2.EditValue
                Case "G0", "G11", "G12"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhà sản xuất"
                Case "G2"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLS"
                    .TextTitle = "Kho nhập hàng"
                Case "G3"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLOG"
                    .TextTitle = "Nhóm đối tượng"
                Case "G4"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Đối tượng giao dịch"
                Case "G5"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Đối tượng hóa đơn"
                Case "G6"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhân viên mua hàng"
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
                    .Listed.FilterID = "PO"
                    .TextTitle = "Đơn đặt hàng"
                Case "G13"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLID"
                    .TextTitle = "Dòng hàng"
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same mapping again for the detail level, targeting list "G3" and driven by optDetail.
    ''' </summary>
    Private Sub Group3Select()
        With Me.AP_Group3List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            Select Case optDetail.EditValue
                Case "G0", "G11", "G12"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhà sản xuất"
                Case "G2"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLS"
                    .TextTitle = "Kho nhập hàng"
                Case "G3"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLOG"
                    .TextTitle = "Nhóm đối tượng"
                Case "G4"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Đối tượng giao dịch"
                Case "G5"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Đối tượng hóa đơn"
                Case "G6"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .TextTitle = "Nhân viên mua hàng"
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
                    .Listed.FilterID = "PO"
                    .TextTitle = "Đơn đặt hàng"
                Case "G13"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLID"
                    .TextTitle = "Dòng hàng"
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Applies the band layout saved under the menu ID before setting behaviour, so the column
    ''' check below sees the loaded layout.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim objLayout As New JS_BandLayout
        With objLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are only generated from the data when the layout supplied none. A saved
            ' layout therefore fixes which columns show.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' Mode 1 sends the data to the report viewer, 2 binds it to the grid, and 3 opens the pivot.
    ''' Every mode runs the stored procedure first.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any picker's DataSave returns False, nothing is sent to the server.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Group1List.DataSave = False Then Exit Sub
        If AP_Group2List.DataSave = False Then Exit Sub
        If AP_Group3List.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            ' The generic ParaFR fields are reused here. ProjID, JobID and CostID carry the three
            ' option codes, and ItemID, ColorID and SizeID carry the selected list texts. RunSP
            ' reads them back under those names.
            .ProjID = optGroup1.EditValue.ToString
            .JobID = optGroup2.EditValue.ToString
            .CostID = optDetail.EditValue.ToString
            .ItemID = AP_Group1List.Text
            .ColorID = AP_Group2List.Text
            .SizeID = AP_Group3List.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode (2); print and pivot send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' For example, optGroup1 = "G0" gives iReport 0 and "G5" gives 1. iFilter follows
            ' optGroup2 the same way.
            .iReport = IIf(optGroup1.EditValue.Equals("G0"), 0, 1)
            .iFilter = IIf(optGroup2.EditValue.Equals("G0"), 0, 1)
            .OptionText = AP_Branch1.TextSelected & AP_Group1List.TextSelected & AP_Group2List.TextSelected & AP_Group3List.TextSelected
        End With
        ' A fresh table is assigned before the call, so a failed run leaves no earlier rows in
        ' DataDetail.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows to show, the filter panel hides itself to give the grid room. With
                ' none, it stays open so the user can change the criteria.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim objPivot As New Welvotro.FR.FR_clsPivot
                With objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name like PM_frmViewPivot becomes PM_rptViewPivot; a name without
                    ' "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table named from JS_OutputName, the same value RunSP
                    ' passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_PM_tmpViewPivot]"
                End With
                Welvotro.FR.FR_MenuFR.PivotShow(objPivot)
            ' Mode 1 and any other code pass the filled ParaFR to the report viewer.
            Case Else
                Welvotro.FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Holds the last result of RunSP. Only grid mode binds it; the other modes go through ParaFR
    ''' or the output table.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Public so the caller can set SessionID before the form loads. Me_Load and the Group*Select
    ''' methods copy it into every picker.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Runs the procedure into DataDetail. Returns True only when a table comes back; any exception
    ''' is shown to the user and returns False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _bolReturn As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptViewPivot"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@Option1ID", ParaFR.ProjID)
                .SqlParaAdd("@Option2ID", ParaFR.JobID)
                .SqlParaAdd("@Option3ID", ParaFR.CostID)
                .SqlParaAdd("@Group1ID", ParaFR.ItemID)
                .SqlParaAdd("@Group2ID", ParaFR.ColorID)
                .SqlParaAdd("@Group3ID", ParaFR.SizeID)
                ' @iObject is the only parameter read straight from a control instead of from
                ' ParaFR.
                .SqlParaAdd("@iObject", optObj.Value)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' The output name lets the pivot in Print find the same result table afterwards.
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A call that returns Nothing without throwing also yields False, so Print stops
            ' before showing anything.
            If DataDetail IsNot Nothing Then _bolReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _bolReturn
    End Function
    ''' <summary>
    ''' The branch picker is set up here, but the three group lists wait for Me_Shown. The print bar
    ''' handlers are wired last, after the grid and options exist.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        AP_PeriodDate1.DataLoad()
        IniOption()
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Sets up all three lists once the form is visible, using the defaults IniOption chose during
    ''' Load.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Group1Select()
        Group2Select()
        Group3Select()
    End Sub
    Private Sub EditValueChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGroup1.EditValueChanged
        ' While IsShowed is False the change is ignored, which skips the events raised by
        ' IniOption's defaults.
        If IsShowed = False Then Exit Sub
        Group1Select()
        ' The list now points at a different kind of entry, so any earlier selection is cleared
        ' rather than sent with the new option.
        AP_Group1List.TextClear()
    End Sub
    Private Sub EditValueChanged2(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGroup2.EditValueChanged
        If IsShowed = False Then Exit Sub
        Group2Select()
        AP_Group2List.TextClear()
    End Sub
    Private Sub EditValueChanged3(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDetail.EditValueChanged
        If IsShowed = False Then Exit Sub
        Group3Select()
        AP_Group3List.TextClear()
    End Sub

    ''' <summary>
    ''' The three print bar buttons differ only in the mode code they pass to Print.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub
End Class
