Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports Welvotro.AP

Public Class IM_rpt46IRsch

    Private Property RptData As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        'Tạo band
        Dim _bandLayout As JS_BandLayout = New JS_BandLayout
        With _bandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created only when the saved band layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Function BefPrint() As Boolean
        ' A Date2 earlier than today is rejected; Date2 equal to today is allowed.
        If DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2) < 0 Then
            JS_ShowAlert(Me, "Lịch in phải sau ngày hiện tại.", "Thông báo . . .")
            Return False
        End If

        ' A range is rejected when Date2 is more than 93 days after today, the day it is reset to
        ' below.
        If DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2) > 93 Then
            JS_ShowAlert(Me, "Anh/Chị chỉ có thể in lịch nhận hàng trong vòng 90 ngày, kể từ hôm nay.", "Thông báo . . .")
            Return False
        End If
        ' The schedule always starts today, whatever start date was picked. Print reads this value
        ' into ParaFR.Date1, so this reset must stay before Print runs.
        AP_PeriodDate1.Date1 = Today
        Return True
    End Function
    Private Sub Print(iReturn As Byte)
        ' Every filter must save before any query runs. The first failure stops the whole request
        ' silently.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_TransIV1.DataSave() = False Then Exit Sub
        If AP_ObjListed1.DataSave() = False Then Exit Sub
        If AP_TruckListed1.DataSave() = False Then Exit Sub
        If AP_AssignTo1.DataSave() = False Then Exit Sub
        If AP_RSListed1.DataSave() = False Then Exit Sub
        If AP_StoreListed1.DataSave() = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = JS_BranchID
            .PRTypeID = AP_TransIV1.Text
            .ObjectID = AP_ObjListed1.Text
            ' StaffID carries the truck filter and CreatorID carries the assignee. RunSP sends
            ' them as @TruckID and @AssignTo, so both places must change together.
            .StaffID = AP_TruckListed1.Text
            .CreatorID = AP_AssignTo1.Text
            .EntryID = AP_RSListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid view (iReturn = 2) asks the procedure to return rows.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0

            .OptionText = AP_Branch1.TextSelected + AP_TransIV1.TextSelected + AP_ObjListed1.TextSelected + AP_TruckListed1.TextSelected + AP_AssignTo1.TextSelected + AP_StoreListed1.TextSelected + AP_RSListed1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        ' A failed query stops all three outputs, including the printed report and the pivot.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = RptData
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim _pivot As FR.FR_clsPivot = New FR.FR_clsPivot
                With _pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The designer names this form "IM_rpt46IRsch", which has no "_frm", so the
                    ' name passes through unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses JS_OutputName, the same value RunSP passes as
                    ' @OutputName, so the two must stay in step.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_IM_tmp456sch2]"
                End With
                FR.FR_MenuFR.PivotShow(_pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        Dim _return As Boolean = False
        ' Any exception is shown to the user and reported as False, and the caller then shows
        ' nothing more.
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt456sch"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                ' The fixed "IR" limits the procedure to goods receipts, whatever the other
                ' filters say.
                .SqlParaAdd("@TransID", "IR")
                .SqlParaAdd("@TransIV", ParaFR.PRTypeID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@AssignTo", ParaFR.CreatorID)
                .SqlParaAdd("@TruckID", ParaFR.StaffID)
                .SqlParaAdd("@EntryID", ParaFR.EntryID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                RptData = .ReturnDataTable
            End With
            ' A Nothing result also counts as failure.
            If RptData IsNot Nothing Then _return = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return _return
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----Khai báo SQL----
        With AP_Branch1      '-- Đơn vị --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADB"
                .FilterID = "ADB" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
            End With
        End With
        With AP_TransIV1    '-- Nghiệp vụ nhập --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADT" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "ADT"
                .Except = "(IsInventory=1)"
            End With
        End With
        With AP_ObjListed1    '-- Đối tượng//Bán--
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLO" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "CLO"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_TruckListed1  '-- Phương tiện chuyên chở --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLT" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "CLT"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_AssignTo1   '-- Người giao hàng --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADU" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "ADU"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_RSListed1  '-- Phiếu xin lịch/xuất hàng --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "RS" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "RS"
            End With
        End With
        With AP_StoreListed1  '-- Kho hàng --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLS" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "CLS"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_ItemGrpListed1  '-- Nhóm mặt hàng --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLIG" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "CLIG"
                .Except = "(IsLocked=0)"
            End With
        End With
        With AP_ItemListed1  '-- Mặt hàng  --
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLI" ' khai bao muon dung query gi thi sua lai o ham Query (JS_List)thi sua lai
                .FilterID = "CLI"
                .Except = "(IsLocked=0)"
            End With
        End With
        AP_PeriodDate1.DataLoad()
        ' Both dates start at today, so a first request passes BefPrint's date checks.
        AP_PeriodDate1.Date1 = Today
        AP_PeriodDate1.Date2 = Today

        Grid()

        ' The handlers are attached only after the lists, dates and grid are set up, so no click
        ' can reach an unconfigured filter.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickBef(sender As Object, e As EventArgs)
        Call JS_ErrorPro.Clear()
        ' Only a request where all eight list filters are "%" is flagged. The branch filter is not
        ' part of this check.
        If AP_TransIV1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso AP_AssignTo1.Text.Equals("%") AndAlso _
           AP_ObjListed1.Text.Equals("%") AndAlso AP_TruckListed1.Text.Equals("%") AndAlso AP_RSListed1.Text.Equals("%") AndAlso _
           AP_StoreListed1.Text.Equals("%") AndAlso AP_ItemGrpListed1.Text.Equals("%") Then
            Dim msgErr As String = AP_ShowAlertPanel("ErrorPrt")
            AP_TransIV1.IsErrorValidate(msgErr)
            AP_ItemListed1.IsErrorValidate(msgErr)
            AP_AssignTo1.IsErrorValidate(msgErr)
            AP_ObjListed1.IsErrorValidate(msgErr)
            AP_TruckListed1.IsErrorValidate(msgErr)
            AP_RSListed1.IsErrorValidate(msgErr)
            AP_StoreListed1.IsErrorValidate(msgErr)
            AP_ItemGrpListed1.IsErrorValidate(msgErr)
            ' ClickPrint, ClickGrid and ClickPivot do not check this Tag themselves.
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        If Not BefPrint() Then Exit Sub
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        If Not BefPrint() Then Exit Sub
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        If Not BefPrint() Then Exit Sub
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Clicks > 1 means a double click, and RowHandle >= 0 leaves out DevExpress group rows,
        ' which use negative handles.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim _menuAW As JS_MenuAllow = New JS_MenuAllow
            With _menuAW
                .MenuID = "IR"
                ' This needs a "DocumentID" column in the grid's data; the receipt opens under
                ' menu "IR".
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            MenuMdi(_menuAW)
        End If
    End Sub

End Class
