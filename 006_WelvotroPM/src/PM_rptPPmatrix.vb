' Collects a period end date and supplier, item group, item, color and size selections, runs the
' stored procedure PM_rptPPmatrix, and shows the result as a grid, a pivot or a printed report. On
' load the date and list controls are prepared and the three print bar buttons are wired to Print
' with mode 1, 2 or 3. Print validates every list, copies the choices into ParaFR, refills
' DataDetail through RunSP, and then branches on the mode. Double-clicking a grid row opens the
' "PP" menu entry for that row's MatrixID.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Class PM_rptPPmatrix
    Sub New()
        InitializeComponent()
    End Sub

#Region "Danh sách thuộc tính."
    ''' <summary>
    ''' Both fields start as new objects, so DataDetail and ParaFR are not Nothing unless a caller
    ''' assigns Nothing through ParaFR.
    ''' </summary>
    Private _DataDetail As New DataTable
    Private _ParaFR As New JS_ParaFR

#Region "Tham số bảng."
    ''' <summary>Bảng dữ liệu chi tiết.</summary>
    Private Property DataDetail() As DataTable
        Get
            Return _DataDetail
        End Get
        Set(ByVal Value As DataTable)
            _DataDetail = Value
        End Set
    End Property
#End Region

#Region "Tham số báo cáo."
    ''' <summary>Tham số báo cáo.</summary>
    Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal Value As JS_ParaFR)
            _ParaFR = Value
        End Set
    End Property
#End Region

#End Region

#Region "Hàm xử lý dữ liệu."

    ''' <summary>
    ''' Khởi tạo giá trị ban đầu của biểu mẫu.
    ''' </summary>
    Private Sub IniForm()

        ' The saved band layout for this menu is applied before the column options below are set.
        dgcGrid.Dock = DockStyle.Fill
        Dim zClsLayout As New JS_BandLayout
        With zClsLayout
            .GridID = MenuAllow.MenuID
            'Thiết lập lưới ban đầu.
            .BandGrid = dgbGrid
            .Layout()
        End With
        zClsLayout = Nothing
        '_______________________________Grid_________________________________________
        With dgbGrid
            ' Columns are generated from the bound table only when the layout defined none, so a
            ' saved layout fixes which columns the grid shows.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        '_________________________________LIST NHÀ CUNG CẤP, MẶT HÀNG_______________________________
        With AP_ObjectList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsVendor=1)"
        End With
        With AP_ItemGrpList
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
            ' Color and size lists are shown only when the setup flags are on, but Print still
            ' copies their Text into ParaFR and the procedure parameters.
            .Visible = JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With
    End Sub

    ''' Khai báo sự kiện nhấn nút In
    Private Sub Print(ByVal _iReturn As Byte)
        ' The lists are checked in this order and the first DataSave that returns False ends
        ' printing before ParaFR is touched.
        If Not AP_ObjectList.DataSave Then Exit Sub
        If Not AP_ItemGrpList.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub


        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectList.Text
            .ItemGrpID = AP_ItemGrpList.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            ' IsReturn is True only in grid mode 2 and reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2) 'Xem lưới
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' The selected texts are joined with nothing between them.
            .OptionText = AP_ObjectList.TextSelected + AP_ItemGrpList.TextSelected + _
                AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + _
                AP_SizeListed1.TextSelected
        End With

        ' If RunSP fails before its assignment, DataDetail is left as this empty table rather than
        ' the previous result.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2 'Xem lưới
                ' In lưới.
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel auto-hides when rows came back and stays visible when the result
                ' is empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'Xem Pivot
                Dim zClsPivot As New FR_clsPivot
                With zClsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name such as "PM_frmPPmatrix" would give "PM_rptPPmatrix"; a name
                    ' without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "A" the pivot reads [zA_PM_tmpPPmatrix2], the same output
                    ' name RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_PM_tmpPPmatrix2]"
                End With
                FR_MenuFR.PivotShow(zClsPivot)
            ' Mode 1 and any value other than 2 or 3 show the report.
            Case Else 'In phiếu.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#End Region

#Region "Hàm hệ thống."
    ''' <summary>
    ''' Lấy dữ liệu số liệu.
    ''' </summary>
    Function RunSP() As Boolean
        ' Any exception is shown in a message; it or a Nothing table leaves the result False, and
        ' Print then stops.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPPmatrix"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only Date2 is sent to the procedure; Date1 reaches only the report and pivot
                ' through ParaFR.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A Nothing table counts as failure even when no exception was raised.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    ''' <summary>
    ''' Thực hiện nạp form biểu mẫu
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        AP_PeriodDate1.DataLoad()
        ' The end date is set after DataLoad, so the form opens with today as Date2.
        AP_PeriodDate1.Date2 = Today
        IniForm()

        ' The handlers are attached here, once per load, and every button goes through Print.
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

    ''' <summary>
    ''' Double click để lấy phiếu.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks and negative row handles, which are not data rows, are ignored.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Exit Sub 'Khi double click
        Dim zClsMenuAllow As New JS_MenuAllow
        With zClsMenuAllow
            .MenuID = "PP"
            .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "MatrixID"))
        End With
        AP_Menu.MenuMdi(zClsMenuAllow)
    End Sub

#End Region


End Class
