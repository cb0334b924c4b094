' A report form that collects inventory filter choices, runs the IM_rpt15ImpExp stored procedure
' and shows the result as a grid, a pivot or a printed report. Load sets up each list picker and
' wires the print bar, so its buttons reach ClickBef and then Print with a mode number. Print
' saves every picker, copies the choices into ParaFR, fills DataDetail through RunSP and then
' chooses the output. ParaFR and DataDetail are shared by these steps. A double-click on a grid
' row opens the source document.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Imports Welvotro.FR
Imports System
Imports System.Data
Imports System.Linq
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Public Class IM_rpt15ImpExp
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim cls As New JS_BandLayout
        With cls
            ' The saved band layout is keyed by the menu ID, so each menu entry keeps its own
            ' column arrangement.
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are built from the data only when the layout created none; otherwise the
            ' layout's columns are kept when data arrives.
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
        HideCost()
    End Sub
    Private Sub HideCost()
        With dgbGrid
            ' In quantity-only mode the two cost amount columns are hidden after the layout is
            ' applied, so a saved layout cannot show them again, and after each grid run.
            If (DefaultIM.IsOnlyQty) Then
                ' Each column is looked up first, because a layout or result set may not contain
                ' it, and indexing a missing column would give Nothing.
                If .Columns("BCostAmt") IsNot Nothing Then .Columns("BCostAmt").Visible = False
                If .Columns("CCostAmt") IsNot Nothing Then .Columns("CCostAmt").Visible = False
            End If
        End With
    End Sub

#Region "Fill to Reports, DefaultColumns"
    ''' <summary>
    ''' iReturn chooses the output: 2 shows the grid, 3 the pivot, and 1 or any other value the
    ''' printed report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The pickers are saved in order, and the first one that fails stops the run before ParaFR
        ' is touched. Later pickers are then not saved.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_TransListed.DataSave() Then Exit Sub
        If Not AP_ObjList1.DataSave() Then Exit Sub
        If Not AP_IEModeList1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_StoreListed1.DataSave() Then Exit Sub
        If Not AP_LocalListed1.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = optUM.ValueGrp
            ' ReportID joins the menu ID and the option group value, so menu M with group 1 gives
            ' "M.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .TransID = AP_TransListed.Text
            .EntryID = AP_IEModeList1.Text

            .ObjectID = AP_ObjList1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LocalListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Colour and size are always "%", the same value ClickBef checks for on the item
            ' group, item and store pickers.
            .ColorID = "%"
            .SizeID = "%"

            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid mode (2) sets IsReturn, and RunSP passes that flag to the procedure.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt

            .iData = AP_iData1.Value
            ' The selected texts are joined with no separator, and the entry mode text comes last
            ' even though its ID is set third.
            .OptionText = AP_Branch1.TextSelected & _
                AP_TransListed.TextSelected & _
                AP_ObjList1.TextSelected & _
                AP_AcctListed1.TextSelected & _
                AP_StoreListed1.TextSelected & _
                AP_LocalListed1.TextSelected & _
                AP_ItemGrpListed1.TextSelected & _
                AP_ItemListed1.TextSelected & _
                AP_IEModeList1.TextSelected
        End With

        ' A fresh table is set before the run. If RunSP fails, Print exits and the grid keeps its
        ' earlier data source.
        DataDetail = New DataTable()
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2 'Xem trên Lưới
                dgcGrid.DataSource = DataDetail
                ' HideCost runs again because binding can add columns automatically when the
                ' layout had none.
                HideCost()
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is tucked away only when rows came back, so an empty result
                ' leaves the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim cls As New FR_clsPivot
                With cls
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form's runtime name, so a form named
                    ' "IM_frm15ImpExp" gives "IM_rpt15ImpExp".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot table name uses the same JS_OutputName that RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp15ImpExp2]"
                End With
                FR_MenuFR.PivotShow(cls)

            Case Else 'In trên Report
                ' The printed report gets ParaFR only, not DataDetail.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns False when any exception is thrown, after showing its message. Returns True for
    ''' any non-null table, including an empty one.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt15ImpExp"

                ' Clears any parameters left from an earlier command on JS_SVR before this call's
                ' parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", ParaFR.TransID)

                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' ParaFR names differ from the parameter names here: EntryID goes as @IEModeID and
                ' AccountID as @IvmAcctID. BranchID and PeriodID are not sent; only IsBranch is.
                .SqlParaAdd("@IEModeID", ParaFR.EntryID)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With

            If Not (DataDetail Is Nothing) Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region

#Region "Events On or Click"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The grid is laid out before data exists, so HideCost first acts on the layout's own
        ' columns.
        IniGrid()

        With AP_Branch1
            ' Each picker gets the session and menu, plus list and filter IDs that are the same
            ' code for that picker.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            ' Except limits the picker's rows by this expression; the object picker's Except is
            ' set to an empty string.
            .Listed.Except = "(IsInventory=1)"
        End With
        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With
        With AP_IEModeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIE"
            .Listed.FilterID = "CLIE"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        With AP_LocalListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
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

        AP_PeriodDate1.DataLoad()
        ' Both statements belong to the If: in quantity-only mode the option is forced on and then
        ' locked.
        If (DefaultIM.IsOnlyQty) Then optUM.IsChecked = True : optUM.EnabledChk = False

        ' Handlers are attached in Load, so the print bar has no effect on this form before the
        ' form loads.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub optUM_ValueChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles optUM.ValueChanged
        ' Choosing option value 2 always forces the check on.
        If optUM.ValueOpt = 2 Then optUM.IsChecked = True
    End Sub
    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Earlier validation marks are cleared first, so a corrected selection no longer shows old
        ' errors.
        JS_ErrorPro.Clear()
        ' When item group, item and store are all "%", all three pickers are flagged with the
        ' alert's message code and sender.Tag is set to "Deny".
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso AP_StoreListed1.Text.Equals("%") Then
            Dim strMsgCode As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(strMsgCode)
            AP_ItemListed1.IsErrorValidate(strMsgCode)
            AP_StoreListed1.IsErrorValidate(strMsgCode)
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double-click on a data row. Negative handles, such as group rows, are
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim cls As New JS_MenuAllow
            With cls
                ' The row's TransID becomes the menu to open and DocumentID the entry, so MenuMdi
                ' opens that document's screen.
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(cls)
        End If
    End Sub
#End Region
End Class
