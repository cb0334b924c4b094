' Shows a read-only grid of identity records that the user filters through a find bar, and from it
' opens the Excel import, Excel update, edit and packing-list forms and prints labels for checked
' rows. On load, the grid layout and the user's setup are prepared first; then the find bar gets a
' default filter and runs its first search. Each search hands the find bar's where clause to the
' list object. The list object's binding source then feeds both the grid and the action bar, so
' their current positions match. Option Compare Text makes the Select Case comparison on menu tags
' case-insensitive.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs

Public Class SS_frmIdentityList
    Inherits Libs.JS_Form

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Owns the loaded data table and its binding source; loading, editing, deleting and printing
    ''' all go through it.
    ''' </summary>
    Private Property List As New SS_clsIdentityList
    ''' <summary>
    ''' Label printer settings, read in IniGrid and used only when printing.
    ''' </summary>
    Private Property Setup As New SS_clsSetup

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With
        With dgbList
            ' Columns are generated from the data only when the saved band layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .IsCustomSelection = True
        End With
        Setup.UserID = JS_LoginID
        ' This must run before any print, because Me_ClickPrint reads iLabelPrt and LabelPrtID
        ' from it.
        Setup.DataGet()
    End Sub

    Private Sub FindBarLoad()
        Dim find As New JS_Find
        With find
            .DataField = "CreatedDate"
            .DataFunc = ">="
            ' The default filter restricts the first search to records created today or later.
            .DataValue = Today()
        End With
        With JS_FindBar1
            .Excel = "IM79X.xlsx"
            .IsCustomImp = True
            .IsLockNoneFind = True
            .IsExcelUpdate = True
            .FindDefaultAdd(find)
            .FindLoad(MenuAllow.MenuID)
            ' The same Find call is used after an Excel update to refresh the list.
            .Find()
        End With
    End Sub

    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        ' Once results are shown, the find panel collapses out of the way.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()
        FindBarLoad()
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' Both menu items pass the current menu permissions down to the form they open.
        Select Case sender.Tag
            Case "Excel"
                ' If the import form is already open, only the wait form is closed and no second
                ' copy is created.
                If JS_IsOpenedForm("SS_frmIdentityExcel", MenuAllow) Then
                    JS_WaitFormClose()
                Else
                    With New SS_frmIdentityExcel
                        .MenuAllow = MenuAllow
                        .MdiParent = JS_MainForm
                        .Show()
                    End With
                End If
            Case "Update"
                With New AP.AP_frmExcelUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = "IM79"
                    .GridID = "IM79"
                    .ColPrimary = "IdentityID"
                    .TblUpdate = "SS_tblIdentityList"
                    ' The temporary table name is built from a "z" prefix, the output name and a
                    ' fixed suffix.
                    .TblTempl = "z" & JS_OutputName & "SS_tmpIdentityList"
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' The status is 1 when any rows are loaded and 0 when none are.
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub grbList_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If MenuAllow.IsEdit = False Then Exit Sub
        If dgbList.FocusedRowHandle < 0 Then Exit Sub
        ' The current row is taken from the list's binding position, not from the grid handle
        ' checked above.
        Dim row = List.ListPosition()
        With New SS_frmIdentityEdit
            .SelectedRow = row
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The list refreshes only when the edit dialog returns OK.
                List.ListEdit()
            End If
        End With
    End Sub

    Private Sub dgbList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbList.RowCellClick
        ' A packing list opens only on a double-click on the IdentityID cell of a row that has an
        ' OrderID, a TransID of MF or OF, and an ItemID starting with "06". For example, TransID
        ' "OF" with ItemID "0612" qualifies, while "0512" does not.
        If e.Clicks <> 2 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If MenuAllow.IsEdit = False Then Exit Sub
        If e.Column.Name.Equals("IdentityID") = False Then Exit Sub
        Dim row = dgbList.GetDataRow(e.RowHandle)
        If row("OrderID").Equals("") Then Exit Sub
        If {"MF", "OF"}.Contains(CStr(row("TransID"))) = False Then Exit Sub
        If Not row("ItemID").StartsWith("06") Then Exit Sub
        With New SS_frmPackingList
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.EntryID = row("IdentityID")
            .ShowDialog()
        End With
    End Sub
    Private Sub Me_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        With New SS_frmIdentityWAdd
            .MenuAllow = MenuAllow.Clone
            If (.ShowDialog() = DialogResult.OK) Then
            End If
        End With
    End Sub
    Private Sub Me_ClickPrint(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        If dgbList.RowCount <= 0 Then Exit Sub
        If dgbList.CheckSelection.SelectedCount <= 0 Then Exit Sub
        ' Checked rows are saved under a fresh session ID, and the report then reads them back by
        ' that ID.
        Dim selected As New AP.CZ_clsSelectedList
        With selected
            .SessionID = JS_NewID()
            .MenuID = MenuAllow.MenuID
            .DataDel()
            For Each r In dgbList.CheckSelection.SelectedRows
                .MRowID = r("IdentityID")
                .EntryID = r("IdentityID")
                .DataAdd()
            Next
            If .DataSave() Then
                Dim para As New JS_ParaFR
                With para
                    .ReportID = "SSB"
                    .iReturn = 0
                    ' A label printer setting of 0 falls back to 1; any other value, such as 3, is
                    ' used as is.
                    .iReport = IIf(Setup.iLabelPrt = 0, 1, Setup.iLabelPrt)
                    .ReportRowID = Setup.LabelPrtID
                    .EntryID = selected.SessionID
                    .SessionID = selected.SessionID
                End With
                List.Print(para)
            End If
        End With
    End Sub

    Private Sub Me_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If JS_IsOpenedForm("SS_frmIdentityExcel", MenuAllow) Then
            JS_WaitFormClose()
        Else
            With New SS_frmIdentityExcel
                .MenuAllow = MenuAllow
                .MdiParent = JS_MainForm
                .Show()
            End With
        End If
    End Sub
    Private Sub Me_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Edit availability follows Add availability.
        JS_ActionBar1.EditEnable = JS_ActionBar1.AddEnable
    End Sub

    Private Sub Me_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.Del Then
            ' The binding source is touched only after the list reports that the delete succeeded.
            ' AcceptChanges then drops the removed row so that the count below excludes it.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
            ' If the old position is now past the end, the cursor moves to the last row. For
            ' example, with old position 5 and 5 rows left, it lands on index 4; otherwise it
            ' stays at 5, which now holds the next row.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

End Class
