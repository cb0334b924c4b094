' Maintains CL_tblItemAbc records (AbcID, AbcName1, AbcName2, IsLocked) through a grid with a
' bound detail panel. The grid, the action bar and the bound controls all share one binding
' source, List.ListBind, so a position change anywhere moves the current row everywhere. Find bar
' searches pass their Where text through DataFind into List.ListLoad. Action bar clicks set
' iStatus and call the matching List method, and a save goes ahead only after BefSave passes.
' Option Compare Text makes the = and Select Case string tests, such as the Tag checks, ignore
' case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Consts
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Msgs

Imports Welvotro.FR.rptConsts

Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.SVR

Partial Public Class CL_frmItemAbc
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Holds the loaded rows and the shared ListBind source, and carries every load, add, edit,
    ''' delete, copy and save on the form.
    ''' </summary>
    Private Property List As New CL_clsItemAbc

    '****************************************************************************************
    '* NAME: GridList
    '*
    '* DESCRIPTION: GridList
    '****************************************************************************************
    Private Sub GridList()
        ' Applies the saved grid layout keyed by MenuAllow.MenuID. Me_Load runs this before
        ' DataBind, so the layout is already on dgvList when DataBind's Find runs.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    '****************************************************************************************
    '* NAME: DataFind
    '*
    '* DESCRIPTION: DataFind
    '****************************************************************************************
    Private Sub DataFind(ByVal _Where As String)
        ' List.ListLoad is called before ListBind is reassigned, so the grid and action bar attach
        ' to the source after the load.
        List.ListLoad(_Where)

        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    '****************************************************************************************
    '* NAME: DataBind
    '*
    '* DESCRIPTION: DataBind
    '****************************************************************************************
    Private Sub DataBind()
        ' The find bar is keyed by the same MenuID as the grid layout and names its Excel file
        ' after it, so menu 'X' uses "X.xlsx".
        With JS_FindBar1
            .IsExcelUpdate = True
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

        ' Each binding follows ListBind's current row. The fourth argument (True) turns on
        ' formatting, so null field values are shown through the binding's format handling.
        txtAbcID.DataBindings.Add(New Binding("Text", List.ListBind, "AbcID", True))
        txtAbcName1.DataBindings.Add(New Binding("Text", List.ListBind, "AbcName1", True))
        txtAbcName2.DataBindings.Add(New Binding("Text", List.ListBind, "AbcName2", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub

    '****************************************************************************************
    '* NAME: BefSave
    '*
    '* DESCRIPTION: BefSave
    '****************************************************************************************
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        ' ListWrite runs and iSave is set before validation, so ListExists below sees the mode
        ' (add or edit) and the current values.
        List.ListWrite()
        List.iSave = iStatus

        ' Uses Or rather than OrElse so both fields are always validated and both can show an
        ' error icon at once.
        If JS_ErrorValidate(txtAbcID) = True Or JS_ErrorValidate(txtAbcName1) = True Then
            Return False
        End If

        ' A duplicate AbcID blocks the save and puts the error icon to the left of txtAbcID.
        If List.ListExists = True Then
            JS_ErrorPro.SetIconAlignment(txtAbcID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtAbcID, "Mã phân loại bị trùng.")
            Return False
        End If

        Return True
    End Function

    '****************************************************************************************
    '* NAME: Me_Load
    '*
    '* DESCRIPTION: Me_Load
    '****************************************************************************************
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Chuẩn bị liệu cho grid
        GridList()
        'Nap du lieu
        DataBind()

        ' Adds a Copy entry under the Add button. Its "Copy" tag is what JS_ActionBar1_MenuClick
        ' matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    '****************************************************************************************
    '* NAME: dgvList_DataSourceChanged
    '*
    '* DESCRIPTION: dgvList_DataSourceChanged
    '****************************************************************************************
    Private Sub dgvList_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Any non-empty list gives status 1 and an empty one gives 0, so the action bar can offer
        ' edit and delete only when a row exists.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    '****************************************************************************************
    '* NAME: dgvList_RowCellClick
    '*
    '* DESCRIPTION: dgvList_RowCellClick
    '****************************************************************************************
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' In picker (modal) use, a double-click returns the code in txtAbcID, which is bound to
        ' the current row, and closes the form with OK. A single click only moves the row.
        If Modal Then
            If e.Clicks > 1 Then
                MenuAllow.EntryID = txtAbcID.Text
                DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    '****************************************************************************************
    '* NAME: JS_FindBar1_FindClick
    '*
    '* DESCRIPTION: JS_FindBar1_FindClick
    '****************************************************************************************
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    '****************************************************************************************
    '* NAME: JS_FindBar1_MenuItemClick
    '*
    '* DESCRIPTION: JS_FindBar1_MenuItemClick
    '****************************************************************************************
    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        ' The tag decides the action. "Excel" hands the work to List.ListImp, and "Update" opens
        ' the Excel update dialog.
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()

            Case "Update"
                With New AP_frmExcelUpdate
                    .MenuAllow = MenuAllow.Clone
                    .MenuID = MenuAllow.MenuID

                    .GridID = MenuAllow.MenuID
                    ' Rows coming from Excel are matched to CL_tblItemAbc by AbcID.
                    .ColPrimary = "AbcID"

                    .TblUpdate = "CL_tblItemAbc"
                    ' The staging table name is built per output name. For example, an output name
                    ' of "PC1" gives "zPC1_CL_tmpItemAbc".
                    .TblTempl = "z" & JS_OutputName & "_CL_tmpItemAbc"

                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' After a successful update the current search is run again so the grid
                        ' shows the imported values.
                        JS_FindBar1.Find()
                        JS_ActionBar1.MsgSet = "Đã cập nhật dữ liệu từ Excel."
                    End If
                End With
        End Select
    End Sub

    '****************************************************************************************
    '* NAME: JS_FindBar1_SelectedClick
    '*
    '* DESCRIPTION: JS_FindBar1_SelectedClick
    '****************************************************************************************
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtAbcID.Text
        DialogResult = DialogResult.OK
    End Sub

    '****************************************************************************************
    '* NAME: btnID_Click
    '*
    '* DESCRIPTION: btnID_Click
    '****************************************************************************************
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        With New CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Text
            .ID1 = txtAbcID.Text
            ' Passes the field's MaxLength so the new code cannot be longer than txtAbcID allows.
            ' The new code (ID2) is written back only when the dialog returns OK.
            .MaxLen = txtAbcID.Properties.MaxLength

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtAbcID.Text = .ID2
            End If
        End With
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_ClickAdd
    '*
    '* DESCRIPTION: JS_ActionBar1_ClickAdd
    '****************************************************************************************
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd

        ' Turns off the grid's active filter while a row is being added.
        ' JS_ActionBar1_StatusChanged turns it back on once iStatus drops to enuStatus1 or below.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = enuAddNew

        txtAbcID.Focus()
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_ClickDel
    '*
    '* DESCRIPTION: JS_ActionBar1_ClickDel
    '****************************************************************************************
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' String.Equals ignores Option Compare Text, so this match with gStrZZZ is case-sensitive.
        ' That row is never deleted here.
        If txtAbcID.Text.Equals(gStrZZZ) Then Exit Sub
        If List.ListDel = True Then
            ' The row is removed at PositionOld, the position before the action started.
            ' AcceptChanges is then called on ListData after the removal.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            ' Keeps the position in range. With 5 rows, deleting position 4 leaves a count of 4,
            ' and 4 >= 4 moves to the last row (3). Deleting position 2 stays on 2, which now
            ' holds the row that came after it.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If

        End If
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_ClickEdit
    '*
    '* DESCRIPTION: JS_ActionBar1_ClickEdit
    '****************************************************************************************
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = enuEdit

        ' The same ListEdit call is used again in JS_ActionBar1_ClickUndo for the enuEdit case.
        List.ListEdit()

        txtAbcName1.Focus()
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_ClickPrint
    '*
    '* DESCRIPTION: JS_ActionBar1_ClickPrint
    '****************************************************************************************
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_ClickSave
    '*
    '* DESCRIPTION: JS_ActionBar1_ClickSave
    '****************************************************************************************
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' BefSave must pass first, and iStatus returns to enuStatus1 only if ListSave reports
        ' success. On failure the form stays in add or edit mode.
        If BefSave() = False Then Exit Sub

        With List
            If .ListSave() = True Then iStatus = enuStatus1
        End With
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_ClickUndo
    '*
    '* DESCRIPTION: JS_ActionBar1_ClickUndo
    '****************************************************************************************
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case enuAddNew
                ' An unsaved new row sits at the current Position and is removed there. The status
                ' then falls back to enuStatus0 if nothing is left, or to enuStatus1 if rows
                ' remain.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

                If List.ListCount < 1 Then
                    iStatus = enuStatus0
                Else
                    iStatus = enuStatus1
                End If

            Case enuEdit
                List.ListEdit()
                iStatus = enuStatus1

        End Select

        ' Moves back to the row that was current before the add or edit began.
        If Not List.ListBind.Position = JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_StatusChanged
    '*
    '* DESCRIPTION: JS_ActionBar1_StatusChanged
    '****************************************************************************************
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid and the find bar follow CanClose, so the user cannot switch rows or run a new
        ' search while CanClose is false.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= enuStatus1

        JS_FindBar1.Enabled = CanClose
        ' Renaming a code through btnID is allowed only in the idle state (enuStatus1) and only
        ' when the menu grants edit rights.
        btnID.Enabled = ((iStatus = enuStatus1) And MenuAllow.IsEdit)
        ' In edit mode the key field is locked. A code can then change only through btnID.
        If iStatus = enuEdit Then
            txtAbcID.Enabled = False
        End If
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_MenuClick
    '*
    '* DESCRIPTION: JS_ActionBar1_MenuClick
    '****************************************************************************************
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    '****************************************************************************************
    '* NAME: JS_ActionBar1_ControlShortcut
    '*
    '* DESCRIPTION: JS_ActionBar1_ControlShortcut
    '****************************************************************************************
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The Copy menu caption lists this key as Ctrl+N, so pressing N here reaches the same Copy
        ' routine as the menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    '****************************************************************************************
    '* NAME: Copy
    '*
    '* DESCRIPTION: Copy
    '****************************************************************************************
    Private Sub Copy()
        ' Copy follows the action bar's Add permission and does nothing when adding is disabled.
        ' iStatus is set to enuAddNew before List.ListCopy runs.
        If JS_ActionBar1.AddEnable = False Then Exit Sub

        iStatus = enuAddNew
        List.ListCopy()

        txtAbcID.Focus()
    End Sub

End Class
