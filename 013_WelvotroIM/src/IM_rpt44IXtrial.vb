' Runs a filtered report and shows the result as a printed report, a grid or a pivot. Load sets up
' each filter picker's list and hooks the print bar's four events. ClickBef can refuse a run, and
' the other three handlers call Print with a mode. Print checks the pickers, copies their values
' into ParaFR, then calls RunSP, which reads ParaFR and fills ReportData, so ParaFR must be filled
' before RunSP runs. Option Compare Text makes string operators in this file compare as text.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SS
Imports Welvotro.AP

Public Class IM_rpt44IXtrial
    ''' <summary>
    ''' Holds the table from the most recent RunSP and is replaced on every run; grid mode binds it
    ''' directly.
    ''' </summary>
    Private Property ReportData As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        ' Tiền xử lý Grid
        dgcGrid.Dock = DockStyle.Fill
        Dim BandL As New JS_BandLayout
        With BandL
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        ' Columns are generated from the data only when the band layout left the grid with none,
        ' so a laid-out grid keeps its own columns.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
    End Sub

    Private Sub Print(iReturn As Byte)
        '1-Xem Report, 2-Grid, 3-Pivot
        ' Dua tham so vao bao cao
        '1. Kiem tra
        If AP_Branch1.DataSave = False Then Return
        If AP_Object1.DataSave = False Then Return
        If AP_RSListed1.DataSave = False Then Return
        If AP_ItemListed1.DataSave = False Then Return
        If AP_ColorListed1.DataSave = False Then Return
        If AP_SizeListed1.DataSave = False Then Return

        '' Truyen tham so
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_Object1.Text
            .EntryID = AP_RSListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode (2); RunSP sends it as @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt

            .iFilter = optRS.Value
            .iData = 1

            ' Joins the picked texts in the same order as the checks above.
            .OptionText = AP_Branch1.TextSelected + AP_Object1.TextSelected + AP_RSListed1.TextSelected +
                          AP_ItemListed1.TextSelected + AP_ColorListed1.TextSelected + AP_SizeListed1.TextSelected
        End With

        ' Any exception inside RunSP is shown to the user and returns False, so a failed query stops
        ' here.
        If RunSP() = False Then Return
        ' Mode 2 binds the grid, mode 3 opens a pivot, and any other value, including 1, shows the
        ' report.
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = ReportData
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides only when rows came back, so it stays open on an
                ' empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim FRPivot As New FR_clsPivot
                With FRPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sends as @OutputName;
                    ' with "A1" it reads [zA1_IM_tmp44IXtrial].
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_IM_tmp44IXtrial]"
                End With
                FR_MenuFR.PivotShow(FRPivot)
            Case Else ' Xem Report
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure call finishes without throwing and yields a table that
    ''' is not Nothing.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRun As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt44IXtrial"
                ' Parameters are cleared first so values from an earlier call on the shared JS_SVR
                ' are not sent again.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RSID", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iRS", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ReportData = .ReturnDataTable
            End With
            If ReportData IsNot Nothing Then bRun = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return bRun
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_Object1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            ' Limits the object list to rows where IsLocked is 0.
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_RSListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "RS"
            .Listed.FilterID = "RS"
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
            ' The color and size pickers are hidden by setup flags, but Print still reads and
            ' sends their Text.
            .Visible = JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        ' Handlers are added once per form load, and each ClickPrint, ClickGrid or ClickPivot maps
        ' to one Print mode.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_ErrorPro.Clear()
        ' check du lieu theo user control
        If AP_ItemListed1.Text.Equals("%") AndAlso AP_RSListed1.Text.Equals("%") AndAlso AP_Object1.Text.Equals("%") Then
            Dim sError As String = AP_ShowAlertPanel("ErrorPrt")
            AP_ItemListed1.IsErrorValidate(sError)
            AP_RSListed1.IsErrorValidate(sError)
            AP_Object1.IsErrorValidate(sError)
            sender.Tag = "Deny"
        End If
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double click on a data row, because negative handles are not data rows,
        ' and it opens the "IS" menu on that row's DocumentID.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim myMenuAllow As New JS_MenuAllow
            With myMenuAllow
                .MenuID = "IS"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP_Menu.MenuMdi(myMenuAllow)
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with ProgrRS of 99 or more are never painted.
                If dr("ProgrRS") >= 99 Then Return
                ' DateDiff from today to DevDate is negative only when DevDate has passed; a
                ' DevDate of yesterday gives -1, so the cell turns Tomato, while today gives 0 and
                ' is left as is.
                If DateDiff(DateInterval.Day, Today(), CDate(dr("DevDate"))) >= 0 Then Return
                e.Appearance.BackColor = Color.Tomato
                e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub
End Class
