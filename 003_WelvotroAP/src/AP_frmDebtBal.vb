' Shows a lookup dialog of debt balances for one debt object and account, from which the caller
' picks one row or checks several. The caller sets the public properties before showing the form.
' Load copies them into List, runs DataCalc2, builds the grid bands and loads the find bar.
' DataFind then reloads List from the find bar's conditions and filters the grid by transaction
' type. On confirmation in multi-select mode, the checked DebtIDs are saved under a fresh
' SessionID for the caller to read. In single-select mode, the caller reads the focused row
' through SelectedRow.
Option Compare Text
Imports Welvotro.Libs
Public Class AP_frmDebtBal
    ''' <summary>
    ''' Shared data holder: Load, DataFind, the add and post buttons and btnCalc all fill or
    ''' recalculate it, and its ListBind feeds both the grid and the action bar.
    ''' </summary>
    Private Property List As New AP_clsDebtBal
    Public Property SessionID As String
    Public Property TransID As String
    Public Property BranchID As String
    Public Property iData As Byte
    Public Property DebtObjID As String
    Public Property DebtObjName As String
    Public Property DebtAcctID As String
    Public Property RefDate As String
    Public Property Memo1 As String
    ''' <summary>
    ''' Switches the grid between checkbox multi-selection and single focused-row selection. It also
    ''' decides whether confirming writes a selection list, and whether Enter or a double-click
    ''' closes the dialog.
    ''' </summary>
    Public Property IsMultiSelect As Boolean
    Public Property IsBal As Boolean = True
    ''' <summary>
    ''' When True, Load hides the action bar's edit command and disables btnAdd.
    ''' </summary>
    Public Property IsViewOnly As Boolean = False

    ''' <summary>
    ''' The saved "DMB" layout must be applied before the two extra header bands are built, because
    ''' those bands take their columns from dgvList. The new bands are appended after the layout's
    ''' bands 0 and 1.
    ''' </summary>
    Private Sub Grid()
        Dim L As New JS_BandLayout
        With L
            .GridID = "DMB"
            .BandGrid = dgvList
            .Layout()
        End With
        L = Nothing
        dgvList.OptionsSelection.MultiSelect = IsMultiSelect
        dgvList.IsCustomSelection = IsMultiSelect

        Dim bSD As New JS_HeaderBand()
        With bSD
            .Caption = "Số dư công nợ"
            .VisibleIndex = 2
            .Columns.Add(dgvList.Columns("OrglID"))
            .Columns.Add(dgvList.Columns("OrglRate"))
            .Columns.Add(dgvList.Columns("OrglBal"))
            .Columns.Add(dgvList.Columns("BaseBal"))
        End With

        Dim bTT As New JS_HeaderBand()
        With bTT
            .Caption = "Thông tin khác"
            .VisibleIndex = 3
            .Columns.Add(dgvList.Columns("PeriodID"))
            .Columns.Add(dgvList.Columns("TransID"))
            .Columns.Add(dgvList.Columns("BranchID"))
            .Columns.Add(dgvList.Columns("iData"))
            .Columns.Add(dgvList.Columns("ProjID"))
            .Columns.Add(dgvList.Columns("DisDate"))
            .Columns.Add(dgvList.Columns("DueDate"))
            .Columns.Add(dgvList.Columns("DisPer"))
            .Columns.Add(dgvList.Columns("InvDate"))
            .Columns.Add(dgvList.Columns("InvRemark"))
        End With
        With dgvList
            If .IsCustomSelection Then .Bands(0).Columns("ColumnSelection").ColVIndex = 0
            .Bands(0).Caption = "Chứng từ công nợ"
            .Bands(1).Caption = "Chứng từ công nợ"
            .Bands.Add(bSD)
            .Bands.Add(bTT)
        End With
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .FindLoad("DM")
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Each call copies the current form properties into List before DataLoad, so a search always
    ''' uses the dialog's own object, account and branch along with the find bar's where text.
    ''' </summary>
    Private Sub DataFind(where As String)
        With List
            .TransID = TransID
            .BranchID = BranchID
            .iData = iData
            .DebtObjID = DebtObjID
            .DebtAcctID = DebtAcctID
            .Memo1 = Memo1
            .Where = where
            .IsShowZero = chkIsShowZero.Checked
            .DataLoad()
        End With

        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        Dim FilterStr As String
        ' Select Case string matching follows Option Compare Text, so "cr" matches "CR". For
        ' example, with TransID "CR", iData 1 and BranchID "B1", the filter becomes
        ' "(([BaseBal]>=0) OR ([OrglBal]>=0)) AND ([iData]=1) AND ([BranchID]='B1')". The "CP"
        ' group uses <=0 instead.
        Select Case TransID
            Case "CR", "BR", "DR" 'Giảm/Chi/Thu/Xuất/Trả
                FilterStr = "(([BaseBal]>=0) OR ([OrglBal]>=0)) AND ([iData]=" & iData & ") AND ([BranchID]='" & BranchID & "')"
            Case "CP", "BP", "DP" 'Tăng/Thu/Nhập/Trả
                FilterStr = "(([BaseBal]<=0) OR ([OrglBal]<=0)) AND ([iData]=" & iData & ") AND ([BranchID]='" & BranchID & "')"
            Case Else
                FilterStr = "([iData]=" & iData & ") AND ([BranchID]='" & BranchID & "')"
        End Select
        dgvList.ActiveFilterString = FilterStr
    End Sub

    ''' <summary>
    ''' Returns the focused row; single-select callers use this after the dialog returns OK.
    ''' </summary>
    Function SelectedRow() As DataRow
        Return dgvList.GetDataRow(dgvList.FocusedRowHandle)
    End Function

    ''' <summary>
    ''' Does nothing in single-select mode. In multi-select mode, SessionID is replaced with a new
    ''' ID on every confirmation, DataDel runs before any rows are added, and DataSave runs once
    ''' after each checked row's DebtID has been added.
    ''' </summary>
    Private Sub Selected()
        If IsMultiSelect Then
            SessionID = JS_NewID() : Dim SelectedList As New CZ_clsSelectedList
            With SelectedList
                .SessionID = SessionID
                .MenuID = TransID
                .DataDel()
                For Each r As DataRow In dgvList.CheckSelection.SelectedRows
                    .MRowID = r("DebtID")
                    .DataAdd()
                Next
                .DataSave()
            End With
        End If
    End Sub
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        dgcList.Focus()
        dgcList.MainView.Focus()
    End Sub
    ''' <summary>
    ''' DataCalc2 runs before Grid and FindBarLoad, so the balances are recalculated before the
    ''' first search loads them.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With List
            .TransID = TransID
            .BranchID = BranchID
            .iData = iData
            .DebtObjID = DebtObjID
            .DebtAcctID = DebtAcctID
            .DataCalc2()
        End With

        Grid()
        FindBarLoad()
        MenuAllow.IsEdit = True
        iStatus = 1

        txtObjectID.Text = DebtObjID
        txtObjectName.Text = DebtObjName
        txtDebtAcctID.Text = DebtAcctID

        nudSelectedOrgl.FormatString = JS_FormatStr("O")
        nudSelectedBase.FormatString = JS_FormatStr("B")
        nudDebtLimitAP.FormatString = JS_FormatStr("B")
        nudDebtLimitAR.FormatString = JS_FormatStr("B")
        If IsViewOnly Then JS_ActionBar1.EditVisible = False
        If IsViewOnly Then btnAdd.Enabled = False

        ' Zero balances cannot be toggled for "DP" or "DR". Contains here uses ordinary equality,
        ' not Option Compare Text.
        chkIsShowZero.Enabled = Not ({"DP", "DR"}.Contains(TransID))
        Select Case TransID
            Case "CR", "BR", "DR" 'Giảm/Chi/Thu/Xuất/Trả
                txtPO.Enabled = False : txtMO.Enabled = False : txtSO.Enabled = True
            Case "CP", "BP", "DP" 'Tăng/Thu/Nhập/Trả
                txtPO.Enabled = True : txtMO.Enabled = True : txtSO.Enabled = False
            Case Else
                txtPO.Enabled = False : txtMO.Enabled = False : txtSO.Enabled = False
        End Select

        btnPO.Enabled = txtPO.Enabled
        btnMO.Enabled = txtMO.Enabled
        btnSO.Enabled = txtSO.Enabled
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Selected runs before DialogResult is set, so SessionID is already filled when the dialog
    ''' closes.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        Selected()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        Selected()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim F As New AP_frmDebtAdd
        With F
            .MenuAllow = MenuAllow.Clone
            .BranchID = BranchID
            .iData = iData
            .DebtObjID = DebtObjID
            ' A DebtAcctID of "%" is passed to the add form as an empty string. CDate on the next
            ' line throws if RefDate is not a parseable date.
            .DebtAcctID = IIf(DebtAcctID.Equals("%"), "", DebtAcctID)
            .InvRemark = Memo1
            .InvDate = CDate(RefDate)
            If .ShowDialog = DialogResult.OK Then
                ' After the new document is recalculated and the list reloaded, the grid filter is
                ' replaced so that only rows whose RefID equals the new document's RefID are
                ' shown.
                List.DataCalc1(.RefID)
                JS_FindBar1.Find()
                dgvList.ActiveFilterString = "(RefID='" & .RefID & "')"
            End If
        End With
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        List.DataCalc2()
        JS_FindBar1.Find()
    End Sub

    Private Sub txtPO_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPO.ButtonClick
        Dim Listed As New AP_frmPrintList
        With Listed
            With .Listed
                .MenuID = TransID
                .ListID = "PO"
                .FilterID = "PO"
                ' Restricts the PO picker to rows with IsParent=0 that belong to this debt object.
                .Except = "((IsParent=0) AND (ObjectID='" & DebtObjID & "'))"
                .IsMultiSelect = False
            End With

            If .ShowDialog = DialogResult.OK Then
                txtPO.Text = .EntryID
            End If
        End With
        Listed = Nothing
    End Sub

    Private Sub txtMO_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMO.ButtonClick
        Dim Listed As New CZ_clsPrintList
        With Listed
            .MenuID = TransID
            .ListID = "MO"
            .FilterID = "MO"
            .IsMultiSelect = False
            ' The MO picker is limited to "OO" transactions for this debt object, which matches
            ' the "OO" type that btnMO passes to PSO_Post.
            .Except = "((TransID='OO') AND (ObjectID='" & DebtObjID & "'))"
        End With

        Dim Listed2 As New AP_frmPrintList
        With Listed2
            .Listed = Listed

            If .ShowDialog = DialogResult.OK Then
                txtMO.Text = .EntryID
            End If
        End With
    End Sub

    Private Sub btnPO_Click(sender As Object, e As EventArgs) Handles btnPO.Click
        ' Nothing is recalculated or refiltered unless PSO_Post returns True. On success, the grid
        ' ends up filtered to the posted order's number as RefID. btnMO and btnSO follow the same
        ' pattern.
        If List.PSO_Post("PO", txtPO.Text) Then
            List.DataCalc1(txtPO.Text)
            JS_FindBar1.Find()
            dgvList.ActiveFilterString = "(RefID='" & txtPO.Text & "')"
        End If
    End Sub

    Private Sub btnMO_Click(sender As Object, e As EventArgs) Handles btnMO.Click
        If List.PSO_Post("OO", txtMO.Text) Then
            List.DataCalc1(txtMO.Text)
            JS_FindBar1.Find()
            dgvList.ActiveFilterString = "(RefID='" & txtMO.Text & "')"
        End If
    End Sub

    Private Sub btnSO_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSO.ButtonClick
        Dim Listed As New CZ_clsPrintList
        With Listed
            .MenuID = TransID
            .ListID = "SO"
            .FilterID = "SO"
            .IsMultiSelect = False
            .Except = "((IsParent=0) AND (ObjectID='" & DebtObjID & "'))"
        End With

        Dim Listed2 As New AP_frmPrintList
        With Listed2
            .Listed = Listed

            If .ShowDialog = DialogResult.OK Then
                txtSO.Text = .EntryID
            End If
        End With
    End Sub

    Private Sub btnSO_Click(sender As Object, e As EventArgs) Handles btnSO.Click
        If List.PSO_Post("SO", txtSO.Text) Then
            List.DataCalc1(txtSO.Text)
            JS_FindBar1.Find()
            dgvList.ActiveFilterString = "(RefID='" & txtSO.Text & "')"
        End If
    End Sub

    ''' <summary>
    ''' Totals are reset to zero and then rebuilt from scratch on each change. For example, checked
    ''' rows with BaseBal 100 and -30 give nudSelectedBase 70. In single-select mode, the totals
    ''' show only the focused row's balances.
    ''' </summary>
    Private Sub dgvList_CheckedChanged(sender As Object, e As EventArgs) Handles dgvList.CheckedChanged
        nudSelectedBase.Value = 0
        nudSelectedOrgl.Value = 0
        If IsMultiSelect Then
            For Each r As DataRow In dgvList.CheckSelection.SelectedRows
                nudSelectedBase.Value += r("BaseBal")
                nudSelectedOrgl.Value += r("OrglBal")
            Next
        Else
            Dim r As DataRow = dgvList.GetDataRow(dgvList.FocusedRowHandle)
            nudSelectedBase.Value = r("BaseBal")
            nudSelectedOrgl.Value = r("OrglBal")
        End If
    End Sub

    Private Sub dgvList_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles dgvList.SelectionChanged

    End Sub

    ''' <summary>
    ''' Only in single-select mode does Enter close with OK. Multi-select mode must confirm through
    ''' the find bar or action bar so that Selected saves the checked rows.
    ''' </summary>
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        If (Not IsMultiSelect) AndAlso (e.KeyCode = Keys.Enter) Then
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A double-click (Clicks > 1) confirms the focused row, just as Enter does.
        If (Not IsMultiSelect) AndAlso (e.Clicks > 1) Then
            DialogResult = DialogResult.OK
        End If
    End Sub

End Class
