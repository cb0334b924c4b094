' Windows form that collects a date window and filter choices, runs the stored procedure
' IM_rpt456sch with them and shows the result as a printed report, a grid or a pivot. Load sets up
' each filter picker and wires the print-bar events. Every output button passes through BefPrint
' for the date window, then Print, which saves each picker, copies its choices into ParaFR and
' calls RunSP. RunSP fills RptData, which the grid binds to; report and pivot views work from
' ParaFR and a server table named from JS_OutputName. Double-clicking a grid row opens that row's
' document.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class IM_rpt45ISsch
#Region "Var_Khai bao bien"
    Private Property RptData As New DataTable
    Public Property ParaFR As New JS_ParaFR

#End Region

#Region "Nap_Do"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(dgbGrid.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

#End Region

#Region "In_Lich_ket_xuat_hang"
    Private Function BefPrint() As Boolean
        ' DateDiff counts from today to Date2, so a Date2 of yesterday gives -1 and is rejected,
        ' while today gives 0 and passes.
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
        ' Whatever start date was picked, the period sent to the report always begins today.
        AP_PeriodDate1.Date1 = Today
        Return True
    End Function

    Private Sub Print(ByVal iReturn As Byte)
        ' Pickers are saved in this order and the first one returning False stops the run before
        ' ParaFR is changed.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_TransIV1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_TruckListed1.DataSave = False Then Exit Sub
        If AP_AssignTo1.DataSave = False Then Exit Sub
        If AP_RSListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = JS_BranchID
            .PRTypeID = AP_TransIV1.Text
            .ObjectID = AP_ObjListed1.Text
            ' The truck picker's text travels in StaffID and the assignee picker's in CreatorID;
            ' RunSP maps them back to @TruckID and @AssignTo.
            .StaffID = AP_TruckListed1.Text
            .CreatorID = AP_AssignTo1.Text
            .EntryID = AP_RSListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid view (mode 2); report and pivot runs send False.
            .IsReturn = (iReturn = 2) 'chuong trinh co xu ly
            .CanPrt = MenuAllow.IsPrt
            .iData = 0

            ' The selected texts are joined in this fixed order, with the store picker ahead of
            ' the RS picker, to describe the chosen options on the output.
            .OptionText = AP_Branch1.TextSelected + AP_TransIV1.TextSelected + AP_ObjListed1.TextSelected + _
                         AP_TruckListed1.TextSelected + AP_AssignTo1.TextSelected + AP_StoreListed1.TextSelected + AP_RSListed1.TextSelected + _
                         AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected

        End With

        ' ParaFR has already been updated at this point, so a failed query leaves it holding the
        ' new choices while nothing is shown.
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2 'Xem Lưới
                dgcGrid.DataSource = RptData
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result keeps
                ' the filters in view for another try.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If

            Case 3 ' Xem Pivot
                Dim pivot As New FR.FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name containing "_frm", such as "IM_frmX", becomes "IM_rptX"; a name
                    ' without it is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt") 'file rpt cung dung file fr
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp456sch2]"
                End With
                FR.FR_MenuFR.PivotShow(pivot)

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)

        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user and gives False. An empty but non-null table still gives True.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim b As Boolean = False
        Try
            With JS_SVR
                ' The transaction type is fixed to "IS", the same menu ID the grid double-click
                ' opens.
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt456sch"
                ' Clearing first keeps parameters from an earlier command on JS_SVR from being
                ' sent with this one.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", "IS")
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
                ' RptData is replaced on every run, so the grid always shows only the latest
                ' query.
                RptData = .ReturnDataTable
            End With
            If RptData IsNot Nothing Then b = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return b
    End Function

#End Region

#Region "Nap_Du_Lieu"

    ''' <summary>
    ''' ParaFR.SessionID is read here, so it must be set before the form loads.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_TransIV1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            ' The transaction-type list is limited to inventory types; most other pickers below
            ' are limited to unlocked entries, while branch and RS lists have no extra filter.
            .Listed.Except = "(IsInventory=1)"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_TruckListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLT"
            .Listed.FilterID = "CLT"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_AssignTo1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_RSListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "RS"
            .Listed.FilterID = "RS"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0)"
        End With

        ' Both dates start at today, so an unchanged first run gives a difference of 0 and passes
        ' BefPrint.
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date1 = Today
        AP_PeriodDate1.Date2 = Today

        Grid()
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickBef(ByVal sender As Object, ByVal e As EventArgs)
        ' Earlier error marks are cleared so only the result of this check is shown.
        JS_ErrorPro.Clear()
        ' "%" stands for no restriction in a picker; the branch picker is not part of this check.
        If AP_TransIV1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso
            AP_AssignTo1.Text.Equals("%") AndAlso AP_ObjListed1.Text.Equals("%") AndAlso
            AP_TruckListed1.Text.Equals("%") AndAlso AP_RSListed1.Text.Equals("%") AndAlso
            AP_StoreListed1.Text.Equals("%") AndAlso AP_ItemGrpListed1.Text.Equals("%") Then
            ' When all eight pickers are "%", each one is flagged with the same message and the
            ' sender's Tag is set to "Deny"; if any one is narrowed, nothing is marked and the Tag
            ' is left unchanged.
            Dim sMsg As String = AP_ShowAlertPanel("ErrorPrt")
            AP_TransIV1.IsErrorValidate(sMsg)
            AP_ItemListed1.IsErrorValidate(sMsg)
            AP_AssignTo1.IsErrorValidate(sMsg)
            AP_ObjListed1.IsErrorValidate(sMsg)
            AP_TruckListed1.IsErrorValidate(sMsg)
            AP_RSListed1.IsErrorValidate(sMsg)
            AP_StoreListed1.IsErrorValidate(sMsg)
            AP_ItemGrpListed1.IsErrorValidate(sMsg)
            sender.Tag = "Deny"
        End If
    End Sub

    ''' <summary>
    ''' The argument chooses the output in Print: 1 opens the report, 2 the grid, 3 the pivot.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        If BefPrint() = False Then Exit Sub
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        If BefPrint() = False Then Exit Sub
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        If BefPrint() = False Then Exit Sub
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks and negative row handles, which DevExpress uses for group rows, are
        ' ignored, so only a double-click on a data row opens a document.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Exit Sub
        Dim openMenu As New JS_MenuAllow
        With openMenu
            .MenuID = "IS"
            ' The row's DocumentID column identifies the entry to open.
            .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
        End With

        AP.AP_Menu.MenuMdi(openMenu)
    End Sub

#End Region

End Class
