' Collects report filters from lookup controls, copies them into ParaFR, runs the stored procedure
' IM_rpt43IRtrial into ReportData, and then shows the result in a grid, a pivot or a report. Print
' is the single path. The print bar buttons call it with mode 1, 2 or 3, after ClickBef has had
' the chance to refuse a run with no narrowing filter. Me_Activated repeats Print with ParaFR's
' stored values when a drilldown flag is set. In the grid, a double click opens the source
' document, and overdue DevDate cells are painted red.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Public Class IM_rpt43IRtrial
    Inherits JS_Form
    ''' <summary>
    ''' Replaced on every RunSP call, even by Nothing. It is bound to the grid only in mode 2; the
    ''' pivot reads its own table instead.
    ''' </summary>
    Private Property ReportData As New DataTable()
    ''' <summary>
    ''' Parameter holder shared by Print, RunSP, Me_Activated and the report viewer. It is Public,
    ''' so other code can fill it and set IsThrilldown before the form is activated.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

#Region " Init Grid Structures "
    ''' <summary>
    ''' The layout is loaded by menu ID first, because the AutoPopulateColumns decision below
    ''' depends on how many columns that layout created.
    ''' </summary>
    Private Sub IniGrid()
        'Khởi gán và set các thuộc tính cho lưới
        dgcGrid.Dock = DockStyle.Fill

        'Khởi tạo cấu hình lưới
        '--------------------
        Dim clsDgbBandLayout As New JS_BandLayout
        With clsDgbBandLayout
            .GridID = Me.MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        'Set các thuộc tính sau khi tạo lưới
        '----------------------------------------------------------------------------------------
        With dgbGrid
            ' If the saved layout produced no columns (Count = 0), the grid builds columns from
            ' ReportData on first bind. Otherwise only the layout's columns are shown.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub
#End Region
#Region " Print / View Report "
    ''' <summary>
    ''' iReturn is 1 for the report, 2 for the grid and 3 for the pivot. If any filter control's
    ''' DataSave returns False, Print exits before ParaFR is touched, so ParaFR keeps the previous
    ''' run's values.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_TransIV1.DataSave = False Then Exit Sub
        If AP_Object1.DataSave = False Then Exit Sub
        If AP_RSListed1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_POListed1.DataSave = False Then Exit Sub
        If AP_MOListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub

        'Gán Parameter 
        '-------------
        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .PRTypeID = AP_TransIV1.Text
            .ObjectID = AP_Object1.Text
            .EntryID = AP_RSListed1.Text
            .SOID = AP_SOListed1.Text
            .POID = AP_POListed1.Text
            .MOID = AP_MOListed1.Text

            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text

            .IsBranch = AP_Branch1.IsBranch

            ' True only for the grid. The same flag goes to the procedure as @IsReturn, so iReturn
            ' = 2 gives True, while 1 or 3 gives False.
            .IsReturn = (iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iFilter = optRS.Value
            .iData = 1

            ' The selection captions are joined in this order with no separator added here. MO
            ' comes before SO and PO, unlike the parameter order above.
            .OptionText = _
                AP_Branch1.TextSelected + _
                AP_TransIV1.TextSelected + AP_Object1.TextSelected + AP_RSListed1.TextSelected + _
                AP_MOListed1.TextSelected + AP_SOListed1.TextSelected + AP_POListed1.TextSelected + _
                AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected
        End With

        'Chạy thủ tục tạo data
        If RunSP() = False Then Exit Sub

        ' Runs only after RunSP succeeded, so each view sees data built from the current filters.
        Select Case iReturn
            Case 2 ' View Grid
                'Gán Data source của lưới 
                dgcGrid.DataSource = ReportData
                dgbGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is auto-hidden only when rows came back. With an empty result
                ' it stays open, so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3 'View Pivot
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, e.g. "X_frm" becomes "X_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' The pivot queries a table whose name uses JS_OutputName, the same value
                    ' RunSP passes as @OutputName; it does not read ReportData.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmp43IRtrial2]"
                End With
                FR.FR_MenuFR.PivotShow(clsPivot)
            Case Else 'ShowReport
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Returns False when the call throws or yields Nothing. A thrown error is shown in a message
    ''' box. Print then stops without opening any view.
    ''' </summary>
    Public Overloads Function RunSP() As Boolean
        Dim sReturn As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt43IRtrial"
                ' The command object is reached through JS_Common and reused. Clearing first stops
                ' parameters from an earlier call being sent again.
                .SqlParaClear()

                ' Every value comes from ParaFR, so Print must fill it before this call. SessionID
                ' is not set by Print and keeps whatever the caller stored.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransIV", ParaFR.PRTypeID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RSID", ParaFR.EntryID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@POID", ParaFR.POID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                ' iFilter holds the optRS option value chosen on the form.
                .SqlParaAdd("@iRS", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)


                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

                ' The result is assigned before the Nothing check, so a failed run can leave
                ' ReportData as Nothing.
                ReportData = .ReturnDataTable()
            End With
            If ReportData IsNot Nothing Then sReturn = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return sReturn
    End Function

    ''' <summary>
    ''' Restores only the period, the RS entry and the optRS option from ParaFR. Print then rebuilds
    ''' ParaFR from all controls, so other values stored by the caller are overwritten by the
    ''' current control contents.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Được xử lý từ Report FR, thiết lập lại dữ liệu để biểu diễn lại dữ liệu.
        If ParaFR.IsThrilldown = False Then Exit Sub

        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        AP_RSListed1.Text = ParaFR.EntryID

        optRS.Value = ParaFR.iFilter

        '------------------
        ParaFR.IsThrilldown = False
        ' iReturn uses the same 1/2/3 mode codes that the click handlers pass.
        Print(ParaFR.iReturn) 'Cho biết hiển thị theo cách nào: Grid, Pivot, Fr
    End Sub
#End Region
#Region " New, Edit, Delete, Save Data Master + Detail "
    ''' <summary>
    ''' Configures each lookup's list source, the grid and the print bar handlers when the form
    ''' loads.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

#Region " Init Search key "
        '----------------------------------------------------
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = Me.MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_TransIV1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            ' Except holds a filter expression given to the lookup's list, here limiting it to
            ' rows with IsInventory = 1.
            .Listed.Except = "(IsInventory=1)"
        End With

        With AP_Object1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_RSListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "RS"
            .Listed.FilterID = "RS"
        End With

        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With

        With AP_POListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "PO"
            .Listed.FilterID = "PO"
            .Listed.Except = "(IsParent=0)"

            ' Hidden, but still validated in Print, sent as @POID and counted in ClickBef's
            ' all-"%" check.
            .Visible = False
        End With

        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "PR"
            .Listed.Except = ""
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' Color and size lookups are shown only when the application setup enables those
            ' attributes.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

        ' The period control loads its data after all lookups have their settings.
        AP_PeriodDate1.DataLoad()
#End Region

        'Init Grid Structures
        '--------------------
        IniGrid()

        'Load print
        '---------------------------
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Refuses the run when all seven main filters are "%". Branch, color and size are not checked,
    ''' so a run narrowed only by those is still refused. Errors are cleared first so marks from an
    ''' earlier attempt do not remain.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As System.Object, ByVal e As System.EventArgs)
        JS_Common.JS_ErrorPro.Clear()
        If AP_TransIV1.Text.Equals("%") AndAlso _
           AP_ItemListed1.Text.Equals("%") AndAlso _
             AP_Object1.Text.Equals("%") AndAlso _
              AP_RSListed1.Text.Equals("%") AndAlso _
               AP_SOListed1.Text.Equals("%") AndAlso _
                AP_MOListed1.Text.Equals("%") AndAlso _
                 AP_POListed1.Text.Equals("%") Then
            Dim ErrMsg As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_TransIV1.IsErrorValidate(ErrMsg)
            AP_ItemListed1.IsErrorValidate(ErrMsg)
            AP_Object1.IsErrorValidate(ErrMsg)

            AP_RSListed1.IsErrorValidate(ErrMsg)
            AP_SOListed1.IsErrorValidate(ErrMsg)
            AP_POListed1.IsErrorValidate(ErrMsg)
            AP_MOListed1.IsErrorValidate(ErrMsg)

            ' The print bar is told to refuse through the sender's Tag, not through a return
            ' value.
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' A double click on a data row opens the document. The TransID column becomes the menu ID and
    ''' DocumentID becomes the entry; group rows (negative handles) are ignored.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim clsMenuAllow As New Libs.JS_MenuAllow
                With clsMenuAllow
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP_Menu.MenuMdi(clsMenuAllow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colors DevDate cells when the date is past and ProgrRS is below 99. With DevDate yesterday,
    ''' DateDiff gives -1 and the cell turns tomato; with today it gives 0 and the cell stays plain.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are group or special rows, which have no DataRow to read.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim R As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                'Nếu hoàn tất yêu cầu thì thôi
                If R("ProgrRS") >= 99 Then Exit Sub

                If DateDiff(DateInterval.Day, Today, CDate(R("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region


End Class
