' Maintains payment-term records: a grid and a panel of edit fields share one current row through
' List.ListBind, so moving in the grid moves the fields. The find bar's where clause reloads List,
' and the action bar drives add, copy, edit, delete, save, undo and print. iStatus carries the
' mode: 0 with no rows, 1 when browsing, 2 while adding or copying, 3 while editing. The status
' handler uses it to lock the grid and find bar. Option Compare Text makes the = and Select Case
' string tests case-insensitive.
Option Compare Text

Imports Welvotro.Libs, Welvotro.AP, Welvotro.FR

Public Class CL_frmPaymentList
    ''' <summary>
    ''' Holds the loaded rows; ListBind is the binding source shared by the grid, the action bar and
    ''' every bound field.
    ''' </summary>
    Private Property List As New CL_clsPaymentList


    Private Sub IniForm()

        'Thiết lập thuộc tính hiển thị trên GridView
        Dim G As New JS_GridLayout
        With G
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()

        End With

        'Load Dữ liệu vào Ngày nhận nợ
        Dim CmbDay, CmbDue As New AP_cmbSystemList
        With CmbDay
            .Combo = cmbDebtDayCode
            .FilterID = "CLM1"
            .DataLoad()
        End With

        'Load Dữ liệu vào Hạn thanh toán
        With CmbDue
            .Combo = cmbDueDayCode
            .FilterID = "CLM2"
            .DataLoad()
        End With

        'Load Thanh tìm kiếm
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        'Ẩn bảng tìm kiếm
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Reassigning the grid's data source raises dgvList_DataSourceChanged, which resets iStatus
    ''' from the new row count.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Runs once from Me_Load; binding the same control property a second time would throw. The
    ''' True argument enables formatting, so nulls and type conversion go through the binding.
    ''' </summary>
    Private Sub DataBind()

        txtPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        txtPaymentName1.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentName1", True))
        txtPaymentName2.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentName2", True))
        cmbDueDayCode.DataBindings.Add(New Binding("Text", List.ListBind, "DueDayCode", True))
        nudDueDayValue.DataBindings.Add(New Binding("Value", List.ListBind, "DueDayValue", True))
        cmbDebtDayCode.DataBindings.Add(New Binding("Text", List.ListBind, "DebtDayCode", True))
        nudDebtDayValue.DataBindings.Add(New Binding("Value", List.ListBind, "DebtDayValue", True))
        nudDisDay.DataBindings.Add(New Binding("Value", List.ListBind, "DisDay", True))
        nudDisPer.DataBindings.Add(New Binding("Value", List.ListBind, "DisPer", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))

    End Sub


    ''' <summary>
    ''' Old error icons are cleared first, and List.ListWrite and iSave are set before any check, so
    ''' both happen even when validation fails.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or, not OrElse, evaluates every JS_ErrorValidate call, so each empty field gets its own
        ' error icon rather than only the first.
        If JS_ErrorValidate(txtPaymentID, "") _
            Or JS_ErrorValidate(txtPaymentName1, "") _
                Or JS_ErrorValidate(cmbDebtDayCode, "") _
                    Or JS_ErrorValidate(cmbDueDayCode, "") _
                        Then
            Return False
        End If

        'Kiểm tra Giá trị
        Select Case cmbDueDayCode.Text
            ' Only code N1 is range-checked; for example, a value of 0 or 32 fails, while other
            ' codes accept any value.
            Case "N1"
                If nudDueDayValue.Value < 1 OrElse nudDueDayValue.Value > 31 Then
                    JS_ErrorPro.SetError(nudDueDayValue, "Giá trị ô này phải trong khoảng: 1 - 31")
                    Return False
                End If
        End Select

        ' The duplicate-ID check runs only after all field checks pass.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtPaymentID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtPaymentID, "Mã điều khoản thanh toán bị trùng.")
            Return False
        End If

        Return True

    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        DataBind()

        ' MenuClick runs Copy when the clicked item's Tag is "Copy".
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub cmbDebtDayCode_TextChanged(sender As Object, e As EventArgs) Handles cmbDebtDayCode.TextChanged
        ' Shows the CodeName of the chosen system-list entry beside the combo.
        txtDebtDayCode.Text = cmbDebtDayCode.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbDueDayCode_TextChanged(sender As Object, e As EventArgs) Handles cmbDueDayCode.TextChanged
        txtDueDayCode.Text = cmbDueDayCode.GetColumnValue("CodeName")
    End Sub


    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Gives 0 for an empty list and 1 otherwise.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

#Region "Tìm kiếm"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' Hands the current PaymentID back through MenuAllow.EntryID and closes a modal caller
        ' with OK.
        MenuAllow.EntryID = txtPaymentID.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region


#Region "Nstrument"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        'Clear Filter của lưới
        dgvList.ActiveFilterEnabled = False

        List.ListAdd()
        iStatus = 2
        chkIsLocked.Checked = False
        txtPaymentID.Focus()

    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' The record with ID "ZZZ" is never deleted; String.Equals here is an ordinal,
        ' case-sensitive test unaffected by Option Compare.
        If txtPaymentID.Text.Equals("ZZZ") Then Exit Sub

        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' AcceptChanges drops the removed row for good instead of leaving it pending as
            ' Deleted.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' For example, deleting row 4 of 5 leaves 4 rows, and 4 < 4 fails, so MoveLast goes to
            ' row 3. Deleting row 1 keeps position 1, which is now the next row.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtPaymentName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub

        With List
            If .ListSave Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add discards the new row at the current position.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If

            Case 3
                ' Rejects every pending change in ListData, not only the current row's.
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        ' Returns to the row that was current before the add or edit began.
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The filter is active only in modes 0 and 1.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose

        ' The key cannot change while editing an existing record.
        If iStatus = 3 Then txtPaymentID.Enabled = False

    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Dim Sel = Sender.Tag
        If Sel = "Copy" Then Copy()

    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Handles Ctrl+N, matching the Copy menu text.
        If e.KeyCode = Keys.N Then 'Nếu là sao chép
            Copy()
        End If

    End Sub

#End Region

    Private Sub Copy()
        ' Copying is allowed only when adding is enabled.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = 2

        List.ListCopy()
        txtPaymentID.Focus()
    End Sub
End Class
