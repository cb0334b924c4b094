' Collects branch, item-group, item, color, size and period filters from the form's picker
' controls into ParaFR, runs the MZ_rptFullCard stored procedure, and shows the result as a
' printed report, a grid or a pivot, depending on which print-bar button was clicked. Me_Load
' configures the pickers with the session and menu IDs, lays out the grid and wires the three
' buttons. Each button calls Print with a mode number. Print validates the pickers, fills ParaFR
' and calls RunSP, which loads DataDetail, then routes by mode.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class MZ_rptFullCard

    ''' <summary>
    ''' Holds the table from the last RunSP call; it is bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Me_Load and RunSP read SessionID from here but never assign it, and mode 1 hands the whole
    ''' object to ReportShow.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()

        dgcGrid.Dock = DockStyle.Fill

        Dim clsBand As New JS_BandLayout
        With clsBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        'Khởi tạo các column override trên lưới
        With dgbGrid
            ' Columns are generated from the data source only when the band layout created none,
            ' so a saved layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    'Hàm thực hiện việc xây dựng chuỗi Store
    Private Sub Print(ByVal _iReturn As Byte)
        ' Print stops at the first picker whose DataSave returns False, before ParaFR or the grid
        ' changes.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "MZ"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets IsReturn, so print (1) and pivot (3) send False to the
            ' procedure.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Selected texts are joined with no separator between them.
            .OptionText = AP_Branch1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected _
                & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With

        ' Reset first, so if RunSP throws before assigning, the previous run's rows are not shown.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail

                dgbGrid.ExpandAllGroups()
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open to change.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim clsPivot As New FR_clsPivot

                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' For example, a form Name of "MZ_frmX" gives "MZ_rptX"; a name without "_frm"
                    ' is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named with JS_OutputName, the same value sent to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_MZ_tmpFullCard2]"
                End With
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Function RunSP() As Boolean
        RunSP = False
        Try

            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptFullCard"
                ' Clears parameters left on JS_SVR by earlier commands so they are not sent with
                ' this call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only PeriodID is sent; Date1 and Date2 reach the report and pivot but not the
                ' procedure.
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                DataDetail = .ReturnDataTable()
            End With

            ' True only when the procedure call returns a table. Any exception is caught and its
            ' message shown, so the result stays False.
            If DataDetail IsNot Nothing Then RunSP = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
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
            ' The color and size pickers are hidden by setup flags, but Print still checks their
            ' DataSave and sends their text.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With
        AP_PeriodDate1.DataLoad()

        'Khởi tạo lưới và tùy chệnh in ấn sẽ sử dụng
        IniGrid()

        ' Handlers are attached at load, so each button works only after the pickers and grid are
        ' set up.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(3)
    End Sub

End Class
