' Maintains the shift list. A grid and a set of bound editors share one HT_clsShiftList, and its
' ListBind is the data source for the grid, the action bar and every editor. On load the list gets
' the menu ID, the grid layout and find bar are set up, and the editors are bound. Find-bar
' searches and Excel loads refill ListBind. Action-bar events drive the add, copy, edit, undo,
' delete and save cycle through iStatus, and StatusChanged enables or locks controls for each
' state. Saving goes through BefSave, which adjusts the factor and PIT fields by iShift and
' rejects unequal hours or a duplicate ID before ListSave runs.
Imports Welvotro.Libs
Imports Welvotro.CL

Partial Public Class HT_frmShiftList
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' One list object serves the form for its whole life, and every handler below reads and writes
    ''' through it.
    ''' </summary>
    Private Property [List]() As New HT_clsShiftList
    Private Sub IniGrid()
        ' The grid layout and the find bar are both keyed by MenuAllow.MenuID, so the list must
        ' already carry that ID; Me_Load sets it before calling this.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindLoad(MenuAllow.MenuID)
            ' The find is run once at start-up, and the dock panel is then hidden.
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
    End Sub


    Private Sub DataFind(ByVal where As String)
        ' The list is reloaded with the find bar's where text, and the grid and action bar are
        ' pointed at the same ListBind, so moving in one moves the other and the bound editors.
        [List].ListLoad(where)
        dgcList.DataSource = [List].ListBind
        JS_ActionBar1.DataSource = [List].ListBind
    End Sub

#Region "Data"
    Private Sub DataBind()
        ' Every editor binds to the current row of ListBind with formatting enabled. This must run
        ' only once, since WinForms refuses a second binding on the same control property.
        txtShiftID.DataBindings.Add("Text", [List].ListBind, "ShiftID", True)
        txtShiftName1.DataBindings.Add("Text", [List].ListBind, "ShiftName1", True)
        txtShiftName2.DataBindings.Add("Text", [List].ListBind, "ShiftName2", True)
        nudShiftWork.DataBindings.Add("Value", [List].ListBind, "ShiftWork", True)
        nudShiftHour.DataBindings.Add("Value", [List].ListBind, "ShiftHour", True)
        nudONhour.DataBindings.Add("Value", [List].ListBind, "ONHour", True)

        nudFactor1.DataBindings.Add("Value", [List].ListBind, "Factor1", True) 'Thêm 20.08.2016
        nudFactor2.DataBindings.Add("Value", [List].ListBind, "Factor2", True) 'Thêm 20.08.2016
        nudFactor3.DataBindings.Add("Value", [List].ListBind, "Factor3", True) 'Thêm 20.08.2016
        nudFactor4.DataBindings.Add("Value", [List].ListBind, "Factor4", True) 'Thêm 20.08.2016

        nudPIT1.DataBindings.Add("Value", [List].ListBind, "PIT1", True) 'Thêm 20.08.2016
        nudPIT2.DataBindings.Add("Value", [List].ListBind, "PIT2", True) 'Thêm 20.08.2016
        nudPIT3.DataBindings.Add("Value", [List].ListBind, "PIT3", True) 'Thêm 20.08.2016
        nudPIT4.DataBindings.Add("Value", [List].ListBind, "PIT4", True) 'Thêm 20.08.2016

        nudiShift.DataBindings.Add("Value", [List].ListBind, "iShift", True)
        nudiSalary1.DataBindings.Add("Value", [List].ListBind, "iSalary1", True)
        nudiSalary2.DataBindings.Add("Value", [List].ListBind, "iSalary2", True)
        nudiSalary3.DataBindings.Add("Value", [List].ListBind, "iSalary3", True)
        nudiOT.DataBindings.Add("Value", [List].ListBind, "iOT", True)
        nudiRelax.DataBindings.Add("Value", [List].ListBind, "iRelax", True)

        nudCheckIn1.DataBindings.Add("Value", [List].ListBind, "CheckIn1", True) 'Thêm 20.08.2016
        nudCheckIn2.DataBindings.Add("Value", [List].ListBind, "CheckIn2", True) 'Thêm 20.08.2016

        nudCheckOut1.DataBindings.Add("Value", [List].ListBind, "CheckOut1", True) 'Thêm 20.08.2016
        nudCheckOut2.DataBindings.Add("Value", [List].ListBind, "CheckOut2", True) 'Thêm 20.08.2016

        tmTime1.DataBindings.Add("Time", [List].ListBind, "Time1", True)
        tmTime2.DataBindings.Add("Time", [List].ListBind, "Time2", True)
        tmTime3.DataBindings.Add("Time", [List].ListBind, "Time3", True)
        tmTime4.DataBindings.Add("Time", [List].ListBind, "Time4", True)

        tmONTime1.DataBindings.Add("Time", [List].ListBind, "ONTime1", True) 'Thêm 20.08.2016
        tmONTime2.DataBindings.Add("Time", [List].ListBind, "ONTime2", True) 'Thêm 20.08.2016

        chkIsDayStd.DataBindings.Add("Checked", [List].ListBind, "IsDayStd", True)
        chkIsDayInsur.DataBindings.Add("Checked", [List].ListBind, "IsDayInsur", True)
        chkIsDayOff.DataBindings.Add("Checked", [List].ListBind, "IsDayOff", True)
        chkIsDayAvg.DataBindings.Add("Checked", [List].ListBind, "IsDayAvg", True)
        chkIsBonus.DataBindings.Add("Checked", [List].ListBind, "IsBonus", True)
        chkIsBsc.DataBindings.Add("Checked", [List].ListBind, "IsBsc", True)
        chkIsLocked.DataBindings.Add("Checked", [List].ListBind, "IsLocked", True)
        txtSymbol.DataBindings.Add("Text", [List].ListBind, "Symbol", True)

    End Sub
#End Region

#Region "BefSave"
    Private Function BefSave() As Boolean
        ' Old error marks and action-bar messages are cleared first, so only problems from this
        ' attempt remain.
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        [List].ListWrite()
        [List].iSave = iStatus

        BefSave = False
        ' Or, not OrElse, makes all three validators run, so every failing field is marked in one
        ' pass. Any failure leaves the empty Then branch and BefSave stays False.
        If JS_ErrorValidate(txtShiftID) _
            Or JS_ErrorValidate(txtShiftName1) _
            Or JS_ErrorValidate(nudiShift) _
            Then

        Else
            'Set 0 
            'Ghi chú: IsDayInsur: Do truoc ko kiểm tra nên tạm thời để vậy.
            'Đối với ca chuộc, ngày công chuẩn, ngày phép thông thường => các ngày lễ, tết, ốm, thai sản, tai nạn ko có.
            'Đối với ca lễ, tết => Ngày phép năm ko có.
            'Đối với ca khác: ngày công chuẩn, ngày phép thông thường => các ngày lễ, tết, thai sản, tai nạn ko có.
            Select Case nudiShift.Value
                ' For iShift 4 or 5, factors and PIT 2 to 4 are zeroed and slot 1 is kept. For
                ' example, iShift 5 with Factor1 1.5 keeps Factor1 and PIT1 and zeroes the rest.
                Case 4, 5 'Ca ốm và tai nạn.
                    nudFactor2.Value = 0
                    nudFactor3.Value = 0
                    nudFactor4.Value = 0

                    nudPIT2.Value = 0
                    nudPIT3.Value = 0
                    nudPIT4.Value = 0

                ' Any iShift of 6 or more zeroes all four factors and all four PIT values.
                Case Is >= 6 'Ca thai sản và thai sản bất thường.
                    nudFactor1.Value = 0
                    nudFactor2.Value = 0
                    nudFactor3.Value = 0
                    nudFactor4.Value = 0

                    nudPIT1.Value = 0
                    nudPIT2.Value = 0
                    nudPIT3.Value = 0
                    nudPIT4.Value = 0
            End Select

            ' A PIT value survives only when its factor is non-zero. For example, Factor3 = 0 with
            ' PIT3 = 2 saves PIT3 as 0.
            If nudFactor1.Value = 0 Then nudPIT1.Value = 0
            If nudFactor2.Value = 0 Then nudPIT2.Value = 0
            If nudFactor3.Value = 0 Then nudPIT3.Value = 0
            If nudFactor4.Value = 0 Then nudPIT4.Value = 0

            ' When iShift is above 1, ShiftHour and ShiftWork must match, for example 8 and 8. The
            ' duplicate-ID check through ListExists runs only after this passes, so only one kind
            ' of error is shown at a time.
            If nudiShift.Value > 1 AndAlso nudShiftHour.Value <> nudShiftWork.Value Then 'Cân bằng hệ số của nghỉ ca và thực tế.
                JS_ErrorPro.SetError(nudShiftHour, "Ca nghỉ: 2 ô này phải bằng nhau.")
                JS_ErrorPro.SetError(nudShiftWork, "Ca nghỉ: 2 ô này phải bằng nhau.")
            ElseIf [List].ListExists Then
                JS_ErrorPro.SetIconAlignment(txtShiftID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtShiftID, "Mã ca bị trùng.")
            Else
                BefSave = True
            End If
        End If

        ' Any failed check ends with the ErrorSave alert panel, in addition to the field error
        ' marks.
        If Not BefSave Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function
#End Region

#Region "Form"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        [List].MenuID = MenuAllow.MenuID
        IniGrid()
        DataBind()
        ' A Copy item is added under the Add button. Its tag "Copy" is what
        ' JS_ActionBar1_MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "DataGrid"
    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus becomes 1 when the reloaded list has rows and 0 when it is empty.
        iStatus = IIf([List].ListCount > 0, 1, 0)
    End Sub
#End Region

#Region "JS_FindBar1"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' The Excel load replaces the list contents, so the grid and action bar are
                ' rebound just as in DataFind.
                [List].ListExcel()
                dgcList.DataSource = [List].ListBind
                JS_ActionBar1.DataSource = [List].ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        ' The chosen shift ID goes back through MenuAllow.EntryID, and setting DialogResult to OK
        ' closes the form when it was opened as a dialog.
        MenuAllow.EntryID = txtShiftID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Control"

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' The re-ID dialog receives the current ID and the editor's maximum length. Only an OK
        ' result copies its ID2 back into txtShiftID.
        With New AP.CL_frmReID
            .CLID = MenuAllow.MenuID
            .CLName = Me.Text
            .ID1 = txtShiftID.Text
            .MaxLen = txtShiftID.Properties.MaxLength
            If .ShowDialog = DialogResult.OK Then
                txtShiftID.Text = .ID2
            End If
        End With
    End Sub


    ''' <summary>
    ''' The end time is moved to the next day when it is not after the start time, with seconds dropped. For
    ''' example, 22:00 to 06:00 gives 480 minutes, or 8 hours. Equal times give 24 hours.
    ''' </summary>
    Private Sub btnON_Click(sender As Object, e As EventArgs) Handles btnON.Click
        Dim t1 = New DateTime(CInt(Today.Year), CInt(Today.Month), _
                            CInt(Today.Day), tmONTime1.Time.Hour, tmONTime1.Time.Minute, 0)
        Dim t2 = New DateTime(CInt(Today.Year), CInt(Today.Month), _
                    CInt(Today.Day), tmONTime2.Time.Hour, tmONTime2.Time.Minute, 0)
        If t2 <= t1 Then t2 = t2.AddDays(1)

        ' The minute difference is divided by 60, so partial hours stay fractional. For example,
        ' 08:00 to 09:30 gives 90 / 60 = 1.5.
        nudONhour.Value = DateDiff(DateInterval.Minute, t1, t2) / 60
    End Sub


    Private Sub nudiSalary1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudiSalary1.ValueChanged
        ' The cascade runs only while iStatus is above 1, so rows loading or changing position at
        ' status 0 or 1 do not overwrite the stored salaries. Changing iSalary1 copies it into 2
        ' and 3, and changing iSalary2 copies it into 3 only.
        If iStatus > 1 Then
            nudiSalary2.Value = nudiSalary1.Value
            nudiSalary3.Value = nudiSalary1.Value
        End If
    End Sub
    Private Sub nudiSalary2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudiSalary2.ValueChanged
        If iStatus > 1 Then
            nudiSalary3.Value = nudiSalary2.Value
        End If
    End Sub

#End Region

#Region "Action"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The grid filter is turned off first so the new row is not hidden by it.
        dgvList.ActiveFilterEnabled = False
        [List].ListAdd()
        iStatus = Common.enuStatus.AddNew

        txtShiftID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        JS_ActionBar1.MsgClear()
        ' A shift that is still referenced elsewhere is refused here, and the refusal is reported
        ' through sender.Tag = "Deny" together with a message.
        If [List].ListRef() Then
            JS_ActionBar1.MsgSet = String.Format("Mã '{0}' đã sử dụng (có tham chiếu).", txtShiftID.Text)
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If [List].ListDel Then
            ' The row is removed at the position it had before the delete, and AcceptChanges keeps
            ' that removal from remaining a pending change.
            [List].ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            [List].ListData.AcceptChanges()
            iStatus = IIf([List].ListCount > 0, Common.enuStatus.View, Common.enuStatus.None)
            ' The same index is reselected when it still exists, which shows the next row. For
            ' example, deleting index 4 of 5 rows leaves 4 rows, so 4 < 4 fails and MoveLast
            ' selects index 3.
            If JS_ActionBar1.PositionOld < [List].ListBind.Count Then
                [List].ListBind.Position = JS_ActionBar1.PositionOld
            Else
                [List].ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Undo in Edit state calls this same ListEdit again.
        [List].ListEdit()
        iStatus = Common.enuStatus.Edit
        txtShiftName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        [List].ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() Then
            With [List]
                ' EndEdit commits the editors' pending values to the current row before ListSave.
                ' iStatus returns to View only when the save succeeds.
                .ListBind.EndEdit()
                If .ListSave() Then iStatus = Common.enuStatus.View
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case Common.enuStatus.AddNew
                ' The next status is chosen from ListCount before the unsaved new row at the
                ' current position is removed.
                If [List].ListCount >= 1 Then
                    iStatus = Common.enuStatus.View
                Else
                    iStatus = Common.enuStatus.None
                End If
                [List].ListBind.RemoveAt(JS_ActionBar1.Position)
                [List].ListData.AcceptChanges()
            Case Common.enuStatus.Edit
                iStatus = Common.enuStatus.View
                [List].ListEdit()
        End Select
        ' The selection goes back to where it was before the add or edit began.
        If [List].ListBind.Position <> JS_ActionBar1.PositionOld Then
            [List].ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The ID-change button works only in View state and only when the menu allows editing. IIf
        ' evaluates both branches before choosing.
        btnID.Enabled = IIf(iStatus = Common.enuStatus.View, MenuAllow.IsEdit, False)
        ' The grid and find bar follow CanClose, and the editors below take its inverse.
        ' txtShiftID is editable only while adding.
        dgvList.ActiveFilterEnabled = CanClose
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        txtShiftName2.Enabled = Not CanClose
        tmTime1.Enabled = Not CanClose
        tmTime2.Enabled = Not CanClose
        tmTime3.Enabled = Not CanClose
        tmTime4.Enabled = Not CanClose

        tmONTime1.Enabled = Not CanClose 'Thêm vào ngày: 20.08.2016
        tmONTime2.Enabled = Not CanClose 'Thêm vào ngày: 20.08.2016

        txtShiftID.Enabled = (iStatus = Common.enuStatus.AddNew)
    End Sub

    'Menu
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    'Short
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' The event is ControlShortcut, so only the key code needs checking. N gives the Ctrl+N
        ' shown on the Copy menu item.
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Both the menu item and the shortcut come here, so the AddEnable check keeps copying
        ' blocked whenever adding is disabled.
        If Not JS_ActionBar1.AddEnable Then Exit Sub

        iStatus = Common.enuStatus.AddNew
        [List].ListCopy()

        txtShiftID.Focus()
    End Sub

#End Region

End Class
