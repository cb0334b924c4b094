' Collects report options (branch, period, two grouping levels, a detail level and an optional
' filter list for each level) and runs the SM_rptViewPivot stored procedure, then shows the result
' as a report, in the banded grid, or in a pivot viewer. Me_Load fills the branch list, period,
' radio groups and grid layout and wires the print bar buttons. Me_Shown and the radio group
' handlers then set up the three filter lists. Each print bar button calls Print with a mode;
' Print checks the pickers, copies the options into ParaFR, calls RunSP and routes the result by
' mode.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Utils

Public Class SM_rptViewPivot

    ''' <summary>
    ''' Holds the table last returned by RunSP. Print replaces it with an empty table before each
    ''' run.
    ''' </summary>
    Private _DataDetail As New DataTable

    Private Property DataDetail As DataTable
        Get
            Return _DataDetail
        End Get
        Set(ByVal value As DataTable)
            _DataDetail = value
        End Set
    End Property

    ''' <summary>
    ''' Carries every option to RunSP and to the report viewer. Several of its fields are reused for
    ''' values that differ from their names; see Print.
    ''' </summary>
    Private _ParaFR As New JS_ParaFR
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(value As JS_ParaFR)
            _ParaFR = value
        End Set
    End Property

    ''' <summary>
    ''' The keys G1 to G11 mean the same dimension in all three groups. optGroup1 stops at G11,
    ''' optGroup2 adds G12, and optDetail has no G0, so the detail level can never be turned off.
    ''' </summary>
    Private Sub IniOption()
        Dim nItem As RadioGroupItemCollection
        nItem = optGroup1.Properties.Items
        nItem.Clear()
        nItem.Add(New RadioGroupItem("G0", "Không nhóm cấp 1"))
        nItem.Add(New RadioGroupItem("G1", "Khu vực"))
        nItem.Add(New RadioGroupItem("G2", "Tỉnh/Thành phố"))
        nItem.Add(New RadioGroupItem("G3", "Nhóm khách hàng"))
        nItem.Add(New RadioGroupItem("G4", "Khách hàng giao dịch"))
        nItem.Add(New RadioGroupItem("G5", "Khách hàng hóa đơn"))
        nItem.Add(New RadioGroupItem("G6", "Nhân viên bán hàng"))
        nItem.Add(New RadioGroupItem("G7", "Nhóm hàng"))
        nItem.Add(New RadioGroupItem("G8", "Dòng hàng"))
        nItem.Add(New RadioGroupItem("G9", "Mặt hàng"))
        nItem.Add(New RadioGroupItem("G10", "Đơn hàng"))
        nItem.Add(New RadioGroupItem("G11", "Ngày bán"))
        nItem = Nothing
        nItem = optGroup2.Properties.Items
        nItem.Clear()
        nItem.Add(New RadioGroupItem("G0", "Không nhóm cấp 2"))
        nItem.Add(New RadioGroupItem("G1", "Khu vực"))
        nItem.Add(New RadioGroupItem("G2", "Tỉnh/Thành phố"))
        nItem.Add(New RadioGroupItem("G3", "Nhóm khách hàng"))
        nItem.Add(New RadioGroupItem("G4", "Khách hàng giao dịch"))
        nItem.Add(New RadioGroupItem("G5", "Khách hàng hóa đơn"))
        nItem.Add(New RadioGroupItem("G6", "Nhân viên bán hàng"))
        nItem.Add(New RadioGroupItem("G7", "Nhóm hàng"))
        nItem.Add(New RadioGroupItem("G8", "Dòng hàng"))
        nItem.Add(New RadioGroupItem("G9", "Mặt hàng"))
        nItem.Add(New RadioGroupItem("G10", "Đơn hàng"))
        nItem.Add(New RadioGroupItem("G11", "Ngày bán"))
        nItem.Add(New RadioGroupItem("G12", "Phiếu bán hàng"))
        nItem = Nothing
        nItem = optDetail.Properties.Items
        nItem.Clear()
        nItem.Add(New RadioGroupItem("G1", "Khu vực"))
        nItem.Add(New RadioGroupItem("G2", "Tỉnh/Thành phố"))
        nItem.Add(New RadioGroupItem("G3", "Nhóm khách hàng"))
        nItem.Add(New RadioGroupItem("G4", "Khách hàng giao dịch"))
        nItem.Add(New RadioGroupItem("G5", "Khách hàng hóa đơn"))
        nItem.Add(New RadioGroupItem("G6", "Nhân viên bán hàng"))
        nItem.Add(New RadioGroupItem("G7", "Nhóm hàng"))
        nItem.Add(New RadioGroupItem("G8", "Dòng hàng"))
        nItem.Add(New RadioGroupItem("G9", "Mặt hàng"))
        nItem.Add(New RadioGroupItem("G10", "Đơn hàng"))
        nItem.Add(New RadioGroupItem("G11", "Ngày bán"))
        nItem.Add(New RadioGroupItem("G12", "Phiếu bán hàng"))
        nItem = Nothing
        ' Setting the defaults here fires EditValueChanged, but those handlers return while
        ' IsShowed is False. The filter lists for these defaults are set up in Me_Shown instead.
        optGroup1.EditValue = "G5"
        optGroup2.EditValue = "G12"
        optDetail.EditValue = "G9"
    End Sub

    ''' <summary>
    ''' The list is made visible first, so every key that isn't hidden below shows a picker. G0
    ''' means no grouping and G11 is a date, so neither has a list to pick from. G4, G5 and G6 all
    ''' read the same CLO source and differ only in captions.
    ''' </summary>
    Private Sub Group1Select()
        With AP_Group1List
            .Visible = True
            ' The session and menu are set on each call, before the key-specific list and filter.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            Select Case optGroup1.EditValue
                Case "G0", "G11"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLZ"
                    .Text1Title = "Khu vực"
                    .Text1Name = "Chọn khu vực:"
                Case "G2"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLP"
                    .Text1Title = "Tỉnh/Thành phố"
                    .Text1Name = "Chọn tỉnh/thành:"
                Case "G3"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLOG"
                    .Text1Title = "Nhóm khách hàng"
                    .Text1Name = "Chọn nhóm k.hàng:"
                Case "G4"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Khách hàng giao dịch"
                    .Text1Name = "Chọn khách hàng:"
                Case "G5"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Khách hàng hóa đơn"
                    .Text1Name = "Chọn khách hàng:"
                Case "G6"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Nhân viên bán hàng"
                    .Text1Name = "Chọn nhân viên:"
                Case "G7"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLIG"
                    .Text1Title = "Nhóm hàng"
                    .Text1Name = "Chọn nhóm hàng:"
                Case "G8"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLID"
                    .Text1Title = "Dòng hàng"
                    .Text1Name = "Chọn dòng hàng:"
                Case "G9"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "CLI"
                    .Text1Title = "Mặt hàng"
                    .Text1Name = "Chọn mặt hàng:"
                Case "G10"
                    .Listed.ListID = "G1"
                    .Listed.FilterID = "SO"
                    .Text1Title = "Đơn hàng"
                    .Text1Name = "Chọn đơn hàng:"
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Works like Group1Select, but for the second level with ListID G2. G12 also hides the picker
    ''' here.
    ''' </summary>
    Private Sub Group2Select()
        With AP_Group2List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            Select Case optGroup2.EditValue
                Case "G0", "G11", "G12"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLZ"
                    .Text1Title = "Khu vực"
                    .Text1Name = "Chọn khu vực:"
                Case "G2"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLP"
                    .Text1Title = "Tỉnh/Thành phố"
                    .Text1Name = "Chọn tỉnh/thành:"
                Case "G3"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLOG"
                    .Text1Title = "Nhóm khách hàng"
                    .Text1Name = "Chọn nhóm k.hàng:"
                Case "G4"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Khách hàng giao dịch"
                    .Text1Name = "Chọn khách hàng:"
                Case "G5"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Khách hàng hóa đơn"
                    .Text1Name = "Chọn khách hàng:"
                Case "G6"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Nhân viên bán hàng"
                    .Text1Name = "Chọn nhân viên:"
                Case "G7"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLIG"
                    .Text1Title = "Nhóm hàng"
                    .Text1Name = "Chọn nhóm hàng:"
                Case "G8"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLID"
                    .Text1Title = "Dòng hàng"
                    .Text1Name = "Chọn dòng hàng:"
                Case "G9"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "CLI"
                    .Text1Title = "Mặt hàng"
                    .Text1Name = "Chọn mặt hàng:"
                Case "G10"
                    .Listed.ListID = "G2"
                    .Listed.FilterID = "SO"
                    .Text1Title = "Đơn hàng"
                    .Text1Name = "Chọn đơn hàng:"
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Works like Group1Select, but for the detail level with ListID G3. The G0 case cannot happen
    ''' here because optDetail has no G0 item.
    ''' </summary>
    Private Sub Group3Select()
        With AP_Group3List
            .Visible = True
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            Select Case optDetail.EditValue
                Case "G0", "G11", "G12"
                    .Visible = False
                Case "G1"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLZ"
                    .Text1Title = "Khu vực"
                    .Text1Name = "Chọn khu vực:"
                Case "G2"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLP"
                    .Text1Title = "Tỉnh/Thành phố"
                    .Text1Name = "Chọn tỉnh/thành:"
                Case "G3"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLOG"
                    .Text1Title = "Nhóm khách hàng"
                    .Text1Name = "Chọn nhóm k.hàng:"
                Case "G4"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Khách hàng giao dịch"
                    .Text1Name = "Chọn khách hàng:"
                Case "G5"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Khách hàng hóa đơn"
                    .Text1Name = "Chọn khách hàng:"
                Case "G6"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLO"
                    .Text1Title = "Nhân viên bán hàng"
                    .Text1Name = "Chọn nhân viên:"
                Case "G7"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLIG"
                    .Text1Title = "Nhóm hàng"
                    .Text1Name = "Chọn nhóm hàng:"
                Case "G8"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLID"
                    .Text1Title = "Dòng hàng"
                    .Text1Name = "Chọn dòng hàng:"
                Case "G9"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "CLI"
                    .Text1Title = "Mặt hàng"
                    .Text1Name = "Chọn mặt hàng:"
                Case "G10"
                    .Listed.ListID = "G3"
                    .Listed.FilterID = "SO"
                    .Text1Title = "Đơn hàng"
                    .Text1Name = "Chọn đơn hàng:"
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Applies the layout saved under this menu's ID to the banded grid before any data is bound.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim nLayout As New JS_BandedLayout
        With nLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        nLayout = Nothing
        With dgbGrid
            ' Columns are built from the data source only when the layout added none. A saved
            ' column set is kept, and an empty grid still shows the result columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count > 0, False, True)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' _iReturn selects the output: 1 sends the report to the viewer, 2 binds the rows to the grid,
    ''' and 3 opens the pivot viewer. Any other value also goes to the report viewer.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Each picker's DataSave must pass before anything is run. If one fails, nothing is
        ' queried or shown.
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
            ' ProjID, JobID and CostID carry the three option keys. ItemID, ColorID and SizeID
            ' carry the filter texts. RunSP sends them as @Option1ID to @Option3ID and @Group1ID
            ' to @Group3ID.
            .ProjID = optGroup1.EditValue.ToString
            .JobID = optGroup2.EditValue.ToString
            .CostID = optDetail.EditValue.ToString
            .ItemID = AP_Group1List.Text
            .ColorID = AP_Group2List.Text
            .SizeID = AP_Group3List.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode, so the procedure receives a different flag for
            ' grid output than for report or pivot output.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The flag is 0 only when the first level is G0 (no grouping). With the default G5 it
            ' is 1.
            .iReport = IIf(optGroup1.EditValue.Equals("G0"), 0, 1)
            ' The same test applied to the second level. With the default G12 it is 1.
            .iFilter = IIf(optGroup2.EditValue.Equals("G0"), 0, 1)
            ' Joins the selected texts of all four pickers in order, without separators.
            .OptionText = AP_Branch1.TextSelected _
                    & AP_Group1List.TextSelected _
                    & AP_Group2List.TextSelected _
                    & AP_Group3List.TextSelected
        End With
        ' A fresh empty table clears the previous result before RunSP assigns its own.
        DataDetail = New DataTable
        ' RunSP returns False on any exception or a Nothing table. Print then stops; on an
        ' exception RunSP has already shown its message.
        If RunSP() = False Then Return
        ' RunSP has filled DataDetail by this point, so each mode below works from the same run.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows present, the dock panel auto-hides to leave room for the grid. On an
                ' empty result it stays open so the options can be changed and run again.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                ' The pivot viewer does not use DataDetail. It runs its own query, shown below.
                Dim nPiv As New FR_clsPivot
                With nPiv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_SM_tmpViewPivot]"
                End With
                MenuFR.PivotShow(nPiv)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the call completes and the returned table is not Nothing. An
    ''' exception is shown in a message box and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim nReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rptViewPivot"
                ' JS_SVR is shared, so parameters left from an earlier call are cleared before
                ' these are added.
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
                ' @iObject is read straight from optObj, not from ParaFR, so it reflects the
                ' control at the moment RunSP runs.
                .SqlParaAdd("@iObject", optObj.Value)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then
                nReturn = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return nReturn
    End Function

    ''' <summary>
    ''' Sets up the branch picker, period, radio groups and grid once when the form loads, then
    ''' wires the print bar buttons to the three output modes.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            ' The branch picker uses ADB as both its list and its filter.
            .ListID = "ADB"
            .FilterID = "ADB"
        End With


        AP_PeriodDate1.DataLoad()
        ' IniOption fills the radio groups before Me_Shown builds the filter lists from their
        ' values.
        IniOption()
        Grid()
        ' The handlers are attached here, inside Load, which runs once per form.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Builds all three filter lists from the default option keys once the form is on screen.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Group1Select()
        Group2Select()
        Group3Select()
    End Sub

    ''' <summary>
    ''' When the first-level key changes, the list is reconfigured and its earlier selection is
    ''' cleared, because codes from the old list do not fit the new one.
    ''' </summary>
    Private Sub EditValueChanged1(sender As Object, e As EventArgs) Handles optGroup1.EditValueChanged
        If IsShowed = False Then Return
        Group1Select()
        AP_Group1List.TextClear()
    End Sub

    ''' <summary>
    ''' Same as EditValueChanged1, for the second level.
    ''' </summary>
    Private Sub EditValueChanged2(sender As Object, e As EventArgs) Handles optGroup2.EditValueChanged
        If IsShowed = False Then Return
        Group2Select()
        AP_Group2List.TextClear()
    End Sub

    ''' <summary>
    ''' Same as EditValueChanged1, for the detail level.
    ''' </summary>
    Private Sub EditValueChanged3(sender As Object, e As EventArgs) Handles optDetail.EditValueChanged
        If IsShowed = False Then Return
        Group3Select()
        AP_Group3List.TextClear()
    End Sub

    ''' <summary>
    ''' Mode 1 sends the result to the report viewer.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    ''' <summary>
    ''' Mode 2 shows the rows in the grid and is the only mode that sets IsReturn.
    ''' </summary>
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    ''' <summary>
    ''' Mode 3 opens the pivot viewer on the table named in Print.
    ''' </summary>
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

End Class
