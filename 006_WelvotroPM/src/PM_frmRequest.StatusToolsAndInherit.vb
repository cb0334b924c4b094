' Sets up the request form's action-bar status handling and a tools flyout that fills
' List.ItemData with item rows from several sources: typed or picked SO/MP/IP IDs, a CSO dialog,
' Excel import, multi-select and inheritance. The handlers share iStatus, List and the flpTools
' popup. Each source handler sets List.SessionID before calling its *_Load helper, because the
' List fetch methods run against the session set on List. While a modal child dialog is open,
' flpTools.Options.CloseOnOuterClick is turned off and then set back to True, so clicks in the
' dialog do not close the flyout. The list grid's menu builds a report parameter object and sends
' it to one of the PM_Print routines.
Option Compare Text
Option Explicit On

Partial Public Class PM_frmRequest
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Runs on every action-bar status change and rebuilds the enabled state from CanClose and
    ''' iStatus. The list grid and the find bar follow CanClose, while the device-address box and
    ''' the calc button take the opposite value. btnAutoID starts disabled and only the Select Case
    ''' below turns it back on.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        'User
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        'Enable
        dgcList.Enabled = CanClose
        txtDevAddr.Enabled = Not CanClose
        btnCalc.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose

        'DataGrid Select
        btnAutoID.Enabled = False

        'DataGrid View
        With dgbItem
            ' IIf returns an Object, so this sets the grid read-only for iStatus 1 or lower and
            ' editable for 2 or 3. The active filter and the sorting are cleared on every status
            ' change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                ' In status 1, the branch combo's "IsEdit" column decides AutoID, with 0 passed as
                ' the fallback argument.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' The request ID can be typed by hand only when List.Trans.IsAuto is False, and
                ' focus goes to it in that case, otherwise to the date.
                txtRequestID.Enabled = Not List.Trans.IsAuto
                tabDetail.CustomHeaderButtons.Item(0).Enabled = True

                'Focus
                If txtRequestID.Enabled Then txtRequestID.Focus() Else cldRequestDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                ' In status 3, an action-bar Inherited count above 0 also locks the date and the
                ' branch, on top of the request ID.
                If JS_ActionBar1.Info.Inherited > 0 Then
                    cldRequestDate.Enabled = False
                    cmbBranchID.Enabled = False
                End If
                txtRequestID.Enabled = False

                'Focus
                cldRequestDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        ' Sender is late-bound, and only the "Copy" tag is handled here, so any other menu tag
        ' does nothing.
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The N key takes the same route as the Copy menu, and Copy() applies its own guards.
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    ''' <summary>
    ''' Copy runs only when adding is allowed and the form is in status 1. It switches to status 2
    ''' before List.ListCopy, then walks every item row, blanks RowID and recomputes iLocked.
    ''' Example: a row with FrameID "PR3" gets iLocked 1 when Frw.fChangeItem("PR3") returns 0, and
    ''' a row with FrameID "PR1" always gets 0.
    ''' </summary>
    Private Sub Copy()
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc

        iStatus = 2
        List.ListCopy()

        Dim iLocked As Byte = 0
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            iLocked = 0
            With List.ItemData.Rows(i)
                .Item("RowID") = ""

                If .Item("FrameID") = "PR2" Then If Frw.fChangeItem("PR2") = 0 Then iLocked = 1
                If .Item("FrameID") = "PR3" Then If Frw.fChangeItem("PR3") = 0 Then iLocked = 1
                If .Item("FrameID") = "PR4" Then If Frw.fChangeItem("PR4") = 0 Then iLocked = 1
                If .Item("FrameID") = "PR5" Then If Frw.fChangeItem("PR5") = 0 Then iLocked = 1
                .Item("iLocked") = iLocked
                ' EndEdit commits the RowID and iLocked edits on each row before the loop moves
                ' on.
                .EndEdit()
            End With
        Next
    End Sub

    Private Sub tabEntry_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabEntry.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Reload"
                ' Reload runs CL_slkItemList.DataLoad before Item_DataLoad refreshes the form's
                ' item source.
                Dim ItemList As New CL.CL_slkItemList
                ItemList.DataLoad()
                Item_DataLoad()
        End Select
    End Sub

    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                ' The flyout is anchored to the selected detail page and toggles on each click.
                ' Enabled states are worked out again every time it opens, so they always follow
                ' the current iStatus and permissions.
                flpTools.OwnerControl = tabDetail.SelectedTabPage
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen = True Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    ' Excel, Multi and Get share one flag. Example: with iStatus 2 and
                    ' Frw.IsDisable("PR1") False they are all enabled, and with iStatus 1 they are
                    ' all disabled.
                    btnExcel.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PR1")
                    btnMulti.Enabled = btnExcel.Enabled
                    btnGet.Enabled = btnExcel.Enabled

                    ' The SO, MP, IP and CSO sources are gated separately by the PR2, PR3, PR4 and
                    ' PR5 permissions, and each also needs iStatus 2 or higher.
                    txtSOID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PR2")
                    btnSOID.Enabled = txtSOID.Enabled
                    txtMPID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PR3")
                    btnMPID.Enabled = txtMPID.Enabled
                    txtIPID.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PR4")
                    btnIPID.Enabled = txtIPID.Enabled
                    btnCSO.Enabled = iStatus >= 2 AndAlso Not Frw.IsDisable("PR5")

                    ' btnTool needs status 1 with chkIsOSS ticked, while ItemBal and Sum are
                    ' enabled from status 1 upward.
                    btnTool.Enabled = iStatus = 1 AndAlso chkIsOSS.Checked
                    btnItemBal.Enabled = iStatus >= 1
                    btnSum.Enabled = btnItemBal.Enabled

                    If txtSOID.Enabled Then txtSOID.Focus()
                End If
        End Select
    End Sub

    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        ' Outer-click closing is turned off while the modal Sum dialog is open and turned back on
        ' after it returns.
        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New AP.AP_frmItemSum2
        With Frm
            'Connect to Data
            .ItemData = List.ItemData

            'Field
            .FldItemID = "ItemID"
            ' The Sum dialog is bound directly to List.ItemData and told which columns hold the
            ' item, colour, size, units and quantities. Its OK result triggers no further action
            ' here.
            .FldItemName = "ItemName1"
            .FldColorID = "ColorID"
            .FldSizeID = "SizeID"
            .FldUMID1 = "UMID1"
            .FldUMID2 = "UMID2"
            .FldQtyUM1 = "QtyUM1"
            .FldQtyUM2 = "QtyUM2"

            'Init
            .iStatus = iStatus

            If .ShowDialog(Me) = DialogResult.OK Then

            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTool.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New PM_frmRequestTools
        With frm
            'Connect to List
            .MenuAllow = MenuAllow.Clone
            .List = List

            .ShowDialog()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnItemBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemBal.Click
        ' Above status 1, the items are saved under a fresh session ID first, and the balance is
        ' not shown if ItemSave fails. In status 1, the stored record's txtMRowID serves as the
        ' session.
        If iStatus > 1 Then
            List.SessionID = Libs.JS_Funs.JS_NewID
            If List.ItemSave = False Then Exit Sub
        Else
            List.SessionID = txtMRowID.Text
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#Region "SO"
    ''' <summary>
    ''' On OK, the CSO dialog's SessionID is copied to List before CSO_Load fetches the rows, and
    ''' the request date is passed in as SODate.
    ''' </summary>
    Private Sub btnSO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCSO.Click
        Dim frm As New PM_frmRequestCSO
        With frm
            .SODate = cldRequestDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .SessionID

                CSO_Load()
            End If
        End With
    End Sub

    Private Sub btnSOID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSOID.Click
        ' The handler stops when JS_ErrorValidate returns True for the box. Otherwise the typed ID
        ' becomes the session for SO_Load, and pressing Enter in txtSOID arrives here too.
        If Libs.JS_Funs.JS_ErrorValidate(txtSOID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtSOID.Text

        SO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMPID.Click
        If Libs.JS_Funs.JS_ErrorValidate(txtMPID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtMPID.Text

        MP_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnIPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIPID.Click
        If Libs.JS_Funs.JS_ErrorValidate(txtIPID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtIPID.Text

        IP_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtSOID_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        ' BefSave(1) must return True before the picker opens. On OK, the picked entry ID is
        ' written back into txtSOID, and the dialog's SessionID drives SO_Load.
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New PM_frmRequestGSO
        With Frm
            'Connect to List
            .SODate = cldRequestDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtSOID.Text = .MenuAllow.EntryID

                List.SessionID = .SessionID
                SO_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMPID_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMPID.ButtonClick
        ' Same flow as the SO picker, but for MP, with the request date passed as MPDate.
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New PM_frmRequestGMP
        With Frm
            'Connect to List
            .MPDate = cldRequestDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtMPID.Text = .MenuAllow.EntryID

                'List
                List.SessionID = .SessionID
                MP_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIPID_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIPID.ButtonClick
        ' Same flow as the SO picker, but for IP, with the request date passed as IPDate.
        If BefSave(1) = False Then Exit Sub

        Dim iCount As Byte = 0
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New PM_frmRequestGIP
        With frm
            'Connect to List
            .IPDate = cldRequestDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtIPID.Text = .MenuAllow.EntryID

                'List
                List.SessionID = .SessionID
                IP_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The row count is captured before the fetch, so only appended rows get CalcQty. Example: 3
    ''' rows before and 5 after means rows 3 and 4 are recalculated. SO is the only loader that
    ''' passes the box text to its Info call.
    ''' </summary>
    Private Sub SO_Load()
        Libs.JS_Funs.JS_WaitFormShow()

        Dim i_1 As Integer = List.ItemData.Rows.Count

        List.InfoSO_Get(txtSOID.Text)
        List.ItemSO_Get()

        dgcItem.DataSource = List.ItemBind
        For i As Integer = i_1 To List.ItemData.Rows.Count - 1
            QtyCalc1.CalcQty(List.ItemData.Rows(i), "QtyUM1")
        Next

        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub MP_Load()
        Libs.JS_Funs.JS_WaitFormShow()

        Dim i_1 As Integer = List.ItemData.Rows.Count

        List.InfoMP_Get()
        List.ItemMP_Get()

        dgcItem.DataSource = List.ItemBind
        For i As Integer = i_1 To List.ItemData.Rows.Count - 1
            QtyCalc1.CalcQty(List.ItemData.Rows(i), "QtyUM1")
        Next

        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub IP_Load()
        Libs.JS_Funs.JS_WaitFormShow()

        Dim i_1 As Integer = List.ItemData.Rows.Count

        'Get Data
        List.InfoIP_Get()
        List.ItemIP_Get()

        dgcItem.DataSource = List.ItemBind

        For i As Integer = i_1 To List.ItemData.Rows.Count - 1
            QtyCalc1.CalcQty(List.ItemData.Rows(i), "QtyUM1")
        Next
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub CSO_Load()
        Libs.JS_Funs.JS_WaitFormShow()

        'Get Data
        List.ItemCSO_Get()
        dgcItem.DataSource = List.ItemBind

        ' CSO_Load recalculates every row from index 0, not only the newly added ones.
        For i As Integer = 0 To List.ItemData.Rows.Count - 1
            QtyCalc1.CalcQty(List.ItemData.Rows(i), "QtyUM1")
        Next

        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub Inherit_Load(ByVal _DataID As String)
        Libs.JS_Funs.JS_WaitFormShow()

        ' AcceptChanges marks the current rows Unchanged before Inherit_Get adds rows, and no
        ' CalcQty pass follows it.
        List.ItemData.AcceptChanges()

        List.Inherit_Get(_DataID)
        dgcItem.DataSource = List.ItemBind

        Libs.JS_Funs.JS_WaitFormClose()
    End Sub
#End Region

#Region "Excel"
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New Libs.AP_ImportExcel
        ' The import template name is MenuID followed by "I.xlsx".
        frm.Excel = MenuAllow.MenuID & "I.xlsx"

        If frm.ShowDialog() = DialogResult.OK Then

            ' Any error from here on jumps to EditErr, so the wait form still closes, the error is
            ' shown and the flyout option is restored. The label is also reached on the normal path.
            On Error GoTo EditErr

            Libs.JS_Funs.JS_WaitFormShow()

            List.ItemExcel()
            dgcItem.DataSource = List.ItemBind
            For i As Integer = 0 To List.ItemData.Rows.Count - 1
                QtyCalc1.CalcQty(List.ItemData.Rows(i), "QtyUM1")
            Next

EditErr:
            Libs.JS_Funs.JS_WaitFormClose()
            ' Err.Number stays 0 on the normal path, so a message appears only when something
            ' raised an error.
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

    ''' <summary>
    ''' Each selected ID appends a row through ItemAdd(1) and is written into the last row index.
    ''' Afterwards JS_DelRow is called on ItemData with ItemID, an empty value and 4.
    ''' </summary>
    Private Sub btnMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP.AP_frmItemMulti
        With frm
            'List
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            ' The picker list is limited by the "(IsLocked=0)" exception filter.
            .List.Except = "(IsLocked=0)"

            If .ShowDialog() = DialogResult.OK Then
                For Each Item As String In .SelectedList
                    ItemAdd(1)

                    'Insert
                    dgbItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", Item)
                Next

                Libs.JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        If BefSave(1) = False Then Exit Sub

        ' _Result carries the OK outcome past the dialog, so the flyout option is restored before
        ' Inherit_Load runs with frm.DataID.
        Dim _Result As Boolean = False
        flpTools.Options.CloseOnOuterClick = False

        'Get Item
        Dim frm As New AP.AP_frmItemInherit
        With frm
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .EntryID
                ' The chosen EntryID becomes both the session ID and the txtMemo2 text.
                txtMemo2.Text = .EntryID

                _Result = True
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True

        'Carry to PO
        If _Result = True Then
            Inherit_Load(frm.DataID)
        End If
    End Sub

#Region "Keydown Next"
    ''' <summary>
    ''' Pressing Enter in the IP box runs the same validation and load as clicking its button.
    ''' </summary>
    Private Sub txtIPID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIPID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnIPID_Click(btnIPID, New System.EventArgs)
        End If
    End Sub

    Private Sub txtMPID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMPID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnMPID_Click(btnMPID, New System.EventArgs)
        End If
    End Sub

    Private Sub txtSOID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSOID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSOID_Click(btnSOID, New System.EventArgs)
        End If
    End Sub
#End Region

    Private Sub dgvList_MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.MenuClick
        ' Sender is late-bound here, and a negative RowIndex means no row, so the handler exits.
        If sender.RowIndex < 0 Then Exit Sub

        Dim Row As DataRow
        Row = dgvList.GetDataRow(sender.RowIndex)

        Dim mt As New Libs.JS_ParaFR
        With mt
            .ReportID = sender.Tag
            .SessionID = Libs.JS_Funs.JS_NewID
            .PeriodID = Libs.JS_Common.JS_PeriodID

            ' Report "PM64" takes its dates from the selected row, while every other report runs
            ' from the request date to JS_EndDate.
            If sender.Tag.Equals("PM64") Then
                .Date1 = Row.Item("Date1")
                .Date2 = Row.Item("Date2")
            Else
                .Date1 = cldRequestDate.DateTime
                .Date2 = Libs.JS_Common.JS_EndDate
            End If

            .BranchID = Row.Item("BranchID")
            .EntryID = Row.Item("RequestID")
            .iData = 1
            .iFilter = 0
            .iReport = 1
            .iReturn = Frw.vPrintMenu()
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            ' The option text is the form caption followed by ": " and the entry ID.
            .OptionText = Me.Text & ": " & .EntryID
        End With

        ' Only PM61, PM62 and PM63 are dispatched to a print routine.
        Select Case sender.Tag
            Case "PM61" : PM_Print.PRtrack(mt)
            Case "PM62" : PM_Print.PRcomp(mt)
            Case "PM63" : PM_Print.PRorder(mt)
        End Select
    End Sub
End Class
