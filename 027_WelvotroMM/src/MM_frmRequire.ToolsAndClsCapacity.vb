' Loads and edits requirement item lines through a tools flyout on the detail tab, pulling lines
' from a production plan, a sales order or an Excel sheet, and opens item balance, item sum and
' print dialogs. Most handlers turn off the flyout's CloseOnOuterClick while a modal dialog runs
' and turn it back on afterwards, so clicks inside the dialog do not close the popup.
' MM_clsCapacity keeps a machine list in ListData, bound through ListBind, and a capacity item
' table in CapData. ListPosition picks the current machine row, and the delete, save, load, add
' and get methods read its MachineID. Option Compare Text makes = and Select Case string
' comparisons in this file ignore case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Partial Public Class MM_frmRequire
    Inherits Libs.JS_Form

    Private _FlyoutPanel As New FlyoutPanel
    Private _EntryBar As New AP_EntryBar
    ''' <summary>
    ''' Paired with ButtonAftClick: one runs before a button's action and the other after it, so the
    ''' flyout stays open while the action runs.
    ''' </summary>
    Private Sub ButtonBefClick(sender As System.Object, e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub
    Private Sub ButtonAftClick(sender As System.Object, e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub
    Private Sub MultiCloseClick(sender As Object, e As EventArgs)
        ' Does nothing unless at least one row is checked in dgvList; the list is searched again
        ' only when the close dialog returns OK.
        If dgvList.CheckSelection.SelectedCount <= 0 Then Return
        FlyoutPanel.Options.CloseOnOuterClick = False
        With New AP_frmEntryClose
            .TransID = MenuAllow.MenuID
            .TransName = Text
            .GridView = dgvList
            .MenuAllow = MenuAllow.Clone
            If .ShowDialog = Windows.Forms.DialogResult.OK Then JS_FindBar1.Find()
        End With
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    Private Sub EntryStatusChanged(sender As System.Object, e As System.EventArgs)
        ' Copies the entry bar's closed and approved states into the combos, then EndEdit commits
        ' them to the bound list row.
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Enabling rules: iStatus above 1 enables plan import and Excel, sales orders also
            ' need IsDirectSO, and iStatus of 1 or more enables balance and sum. For example, with
            ' iStatus = 1 only balance and sum are available.
            txtMPID.Enabled = iStatus > 1
            btnMPID.Enabled = txtMPID.Enabled
            btnExcel.Enabled = txtMPID.Enabled
            btnSO.Enabled = txtMPID.Enabled AndAlso SetupMM.IsDirectSO
            btnItemBal.Enabled = iStatus >= 1
            btnSumF.Enabled = btnItemBal.Enabled
            txtMPID.Focus()
        End If
    End Sub
    Private Sub btnSumF_Click(sender As System.Object, e As System.EventArgs) Handles btnSumF.Click
        flpTools.Options.CloseOnOuterClick = False
        ' The dialog gets column names of List.ItemData rather than values; an OK result triggers
        ' nothing further here.
        With New AP_frmItemSum2
            .ItemData = List.ItemData
            .ItemID = "FItemID"
            .ItemName = "ItemName1"
            .ColorID = "FColorID"
            .SizeID = "FSizeID"
            .UMID1 = "UMID1"
            .UMID2 = "UMID2"
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .iStatus = iStatus
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnItemBal_Click(sender As System.Object, e As System.EventArgs) Handles btnItemBal.Click
        ' Above status 1 the lines are saved first under a fresh session ID, and a failed save
        ' stops the balance view. Otherwise the existing txtMRowID value serves as the session.
        If iStatus > 1 Then
            List.SessionID = JS_NewID() : If Not List.ItemSave() Then Return
        Else
            List.SessionID = txtMRowID.Text
        End If
        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSO_Click(sender As System.Object, e As System.EventArgs) Handles btnSO.Click
        ' On OK the dialog's session ID drives SO_Load, which fills the item lines from the chosen
        ' sales order.
        With New MM_frmRequireGSO
            .StageID = cmbStageID.Text
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                List.SessionID = .SessionID
                SO_Load()
            End If
        End With
    End Sub

    Private Sub btnMPID_Click(sender As System.Object, e As System.EventArgs) Handles btnMPID.Click
        ' Returns early when JS_ErrorValidate flags txtMPID; otherwise the typed plan ID itself
        ' becomes the session ID for MP_Load.
        If JS_ErrorValidate(txtMPID, "") Then Return
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtMPID.Text
        MP_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMPID_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMPID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        ' The picker is filtered by menu, stage and requirement date, and on OK it returns both
        ' the entry ID shown in txtMPID and the session ID used to load lines.
        With New MM_frmRequireGMP
            .TransID2 = MenuAllow.MenuID
            .StageID = cmbStageID.Text
            .MPDate = cldRequireDate.DateTime
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtMPID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                MP_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExcel.Click
        ' BefSave(1) must pass before importing. The workbook name is the menu ID plus "D.xlsx",
        ' so a menu ID of X gives XD.xlsx.
        If Not BefSave(1) Then Return
        flpTools.Options.CloseOnOuterClick = False
        With New AP_ImportExcel
            .Excel = MenuAllow.MenuID & "D.xlsx"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Any error during the import jumps to Break, so the wait form always closes. The
                ' error is then shown to the user.
                On Error GoTo Break
                JS_WaitFormShow()
                List.ItemExcel()
                dgcItem.DataSource = List.ItemBind
' Reached on success as well, where Err.Number is 0 and no message appears.
Break:
                JS_WaitFormClose()
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMPID_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMPID.KeyDown
        ' Enter behaves exactly like clicking btnMPID.
        If e.KeyCode = Keys.Enter Then btnMPID_Click(btnMPID, New EventArgs)
    End Sub

    ''' <summary>
    ''' Fills ItemData from the sales-order session, recalculates each row's quantities from QtyUM1,
    ''' binds the grid to ItemData itself rather than ItemBind, and switches to the detail tab.
    ''' </summary>
    Private Sub SO_Load()
        JS_WaitFormShow()
        List.ItemSO_Get()
        For Each R As DataRow In List.ItemData.Rows
            QtyCalc.CalcQty(R, "QtyUM1")
        Next
        dgcItem.DataSource = List.ItemData
        tabDetail.SelectedTabPage = pageDetail
        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' Loads the plan header and its lines, binds the grid through ItemBind, then recalculates each
    ''' row from QtyUM1, so the grid shows the recalculated values through the binding.
    ''' </summary>
    Private Sub MP_Load()
        JS_WaitFormShow()
        List.InfoMP_Get()
        List.ItemMP_Get()
        dgcItem.DataSource = List.ItemBind
        For Each R As DataRow In List.ItemData.Rows
            QtyCalc.CalcQty(R, "QtyUM1")
        Next
        JS_WaitFormClose()
    End Sub

    Private Sub dgvList_MenuClick(sender As Object, e As EventArgs) Handles dgvList.MenuClick
        ' sender is late-bound; a negative RowIndex means no grid row was under the menu, so
        ' nothing is printed.
        If sender.RowIndex < 0 Then Return
        Dim R As DataRow = dgvList.GetDataRow(sender.RowIndex)
        Dim Para As New JS_ParaFR
        With Para
            .ReportID = sender.Tag
            .SessionID = JS_NewID()
            .PeriodID = JS_PeriodID
            ' Report MM74 takes its date range from the clicked row; every other report runs from
            ' the requirement date to JS_EndDate.
            If sender.Tag.Equals("MM74") Then
                .Date1 = R.Item("Date1")
                .Date2 = R.Item("Date2")
            Else
                .Date1 = cldRequireDate.DateTime
                .Date2 = JS_EndDate
            End If
            .BranchID = "%"
            .SOID = "%"
            ' The clicked row's RequireID is passed as MOID and appended to the option text.
            .MOID = R.Item("RequireID")
            .ObjectID = "%"
            .StageID = "%"
            .ItemID = "%"
            .iData = 1
            .iReport = 1
            .iFilter = 0
            .iReturn = 2
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Text & ": " & .MOID
        End With
        Select Case sender.Tag
            Case "MM71"
                Call MM_Print.MRTrial(Para)
            Case "MM76"

        End Select
    End Sub
End Class

''' <summary>
''' Holds one machine list and the capacity items of whichever machine is current in ListBind;
''' SessionID must be set before ListSave or CapSave.
''' </summary>
Public Class MM_clsCapacity
    Public Property MenuID As String
    Public Property SessionID As String
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property CapData As DataTable = New DataTable
    ''' <summary>
    ''' Each call replaces ListData with a new table and rebinds it, so earlier row references no
    ''' longer point into the bound data.
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacity_Load"
            .SqlParaClear()
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
        JS_FixNull(ListData)
    End Sub
    Public Function ListDel() As Boolean
        ' On an empty list ListPosition yields an unattached new row, so MachineID is whatever
        ' that row holds.
        Dim R = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacity_Del"
            .SqlParaClear()
            .SqlParaAdd("@MachineID", R("MachineID"))
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        ' Sends only the current row's shift fields, tagged with the session and the logged-in
        ' user.
        Dim R = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacity_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MachineID", R("MachineID"))
            .SqlParaAdd("@ShiftEmp", R("ShiftEmp"))
            .SqlParaAdd("@ShiftDay", R("ShiftDay"))
            .SqlParaAdd("@ShiftHour", R("ShiftHour"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Returns the current row of ListBind. On an empty table it returns a new row that is
    ''' never added, so its MachineID holds the column default. A deleted current row makes
    ''' AcceptChanges commit every pending change in ListData before the lookup is retried.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim R As DataRow = CType(ListBind.Current, DataRowView).Row
        If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            R = ListPosition()
        End If
        Return R
    End Function
    ''' <summary>
    ''' Pulls values from the data source into the bound controls; EndEdit first commits any pending
    ''' edit.
    ''' </summary>
    Public Sub BindRead()
        ListBind.EndEdit()
        For Each B As Binding In ListBind.CurrencyManager.Bindings
            B.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Pushes the bound controls' values into the current row, the reverse of BindRead.
    ''' </summary>
    Public Sub BindWrite()
        ListBind.EndEdit()
        For Each B As Binding In ListBind.CurrencyManager.Bindings
            B.WriteValue()
        Next
    End Sub
    Public Sub CapLoad()
        Dim R = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacityItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MachineID", R("MachineID"))
            ' IsTemp 0 is sent here, while CapGet calls a different procedure with no IsTemp
            ' argument.
            .SqlParaAdd("@IsTemp", 0)
            CapData = .ReturnDataTable
        End With
    End Sub
    Public Function CapAdd() As DataRow
        Dim R1 = ListPosition()
        ' The new row is added straight into CapData, so it is in Added state and goes out with
        ' the next CapSave.
        Dim R As DataRow = CapData.NewRow
        With R
            .Item("MachineID") = R1("MachineID")
            .Item("ItemPlanID") = ""
            .Item("HourQty") = 0
            .Item("RatioStd") = 0
        End With
        CapData.Rows.Add(R)
        Return R
    End Function
    Public Function CapSave() As Boolean
        ' Unchanged rows are marked Added so TableSave sends every live row, not only edited ones.
        ' For rows Unchanged, Modified and Deleted, the first becomes Added, the second stays
        ' Modified and the third is skipped.
        For I As Integer = 0 To CapData.Rows.Count - 1
            If CapData.Rows(I).RowState = DataRowState.Deleted Then Continue For
            If CapData.Rows(I).RowState = DataRowState.Unchanged Then CapData.Rows(I).SetAdded()
            CapData.Rows(I).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacityItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters name source columns, so TableSave fills them row by row from
            ' CapData.
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 25, "MachineID")
            .SqlParaAdd("@ItemPlanID", SqlDbType.VarChar, 25, "ItemPlanID")
            .SqlParaAdd("@HourQty", SqlDbType.Decimal, 18, "HourQty")
            .SqlParaAdd("@RatioStd", SqlDbType.Decimal, 18, "RatioStd")
            Return .TableSave(CapData)
        End With
    End Function

    Public Sub CapGet()
        Dim R = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spCapacityItem_Get"
            .SqlParaClear()
            .SqlParaAdd("@MachineID", R("MachineID"))
            CapData = .ReturnDataTable
        End With
    End Sub
End Class
