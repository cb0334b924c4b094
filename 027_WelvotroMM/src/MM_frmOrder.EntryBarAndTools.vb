' Manages the order form's entry-bar flyout and the tools popup on the detail tab, and loads,
' calculates, summarizes and prints the item data held in List. Most data actions first set
' List.SessionID, either to a new ID after saving the current grid, to a typed or picked document
' ID, or to txtMRowID, and only then call a List method that uses it. iStatus gates the actions:
' above 1 allows saving and recalculating, while 1 or above allows only the summary and balance
' views. Each dialog is opened with the popup's CloseOnOuterClick turned off and is followed by
' turning it back on, so clicking in the dialog does not close the popup behind it.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class MM_frmOrder
    Inherits JS_Form

    ''' <summary>
    ''' Docks EntryBar inside FlyoutPanel, subscribes to its three events and centres the panel over
    ''' tabList, where a click outside the panel closes it.
    ''' </summary>
    Private Sub EntryBarLoad()

        With EntryBar
            .Name = "EntryBar"
            .Dock = System.Windows.Forms.DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With

        ' The before and after click handlers work as a pair: outer-click closing is off while an
        ' entry-bar button runs and is restored once it finishes.
        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(Me.EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub
    ''' <summary>
    ''' sender is late-bound, so it must expose Name and Tag. When the clicked button is btnCL and
    ''' List.CheckBalM returns True, its Tag is set to "Deny" before the button's own action runs.
    ''' </summary>
    Private Sub ButtonBefClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
        If sender.Name.Equals("btnCL") AndAlso List.CheckBalM() Then sender.Tag = "Deny"
    End Sub
    Private Sub ButtonAftClick(sender As Object, e As EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Copies the entry bar's closed and approval status into the two combos, then ends the pending
    ''' edit on List.ListBind after they change.
    ''' </summary>
    Private Sub EntryStatusChanged(sender As Object, e As EventArgs)
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub
    ''' <summary>
    ''' Header buttons are told apart by their Tag; under Option Compare Text the string cases match
    ''' regardless of letter case.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                ' The Tool button toggles the popup, and button states are only recomputed when
                ' the popup opens.
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    ' Example: with iStatus 1, only btnItemBal, btnSumF and btnSumM are enabled;
                    ' with iStatus 2 everything is enabled, except that btnCSO also needs
                    ' IsDirectSO in the MM setup.
                    btnMPID.Enabled = iStatus > 1
                    btnMRID.Enabled = btnMPID.Enabled
                    btnExcel.Enabled = btnMPID.Enabled

                    txtMPID.Enabled = iStatus > 1
                    txtMRID.Enabled = txtMPID.Enabled

                    btnCalcM2.Enabled = txtMPID.Enabled
                    btnCSO.Enabled = txtMPID.Enabled AndAlso AP_Shared.SetupMM.IsDirectSO

                    btnItemBal.Enabled = iStatus >= 1
                    btnSumF.Enabled = btnItemBal.Enabled
                    btnSumM.Enabled = btnItemBal.Enabled

                    txtMRID.Focus()
                End If
            ' The F items are saved under a new session and the S items are then calculated from
            ' it. If the save fails, the tab has already switched but the grids are not rebound.
            Case "CalcS"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageS
                With List
                    .SessionID = JS_NewID()
                    If Not .ItemFSave() Then Exit Sub
                    .ItemSCalc(JS_ActionBar1.Info.Inherited > 0)
                End With
                dgcItemF.DataSource = List.ItemFBind
                dgcItemS.DataSource = List.ItemSBind
            ' Same save-then-calculate sequence for the M items. IsChangeF is cleared only after a
            ' successful recalculation.
            Case "CalcM"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageM
                With List
                    .SessionID = JS_NewID()
                    If Not .ItemFSave() Then Exit Sub
                    .ItemMCalc(JS_ActionBar1.Info.Inherited > 0)
                End With
                dgcItemM.DataSource = List.ItemMBind
                List.IsChangeF = False
        End Select
    End Sub

    ''' <summary>
    ''' AP_frmItemSum2 is given the F item table plus the names of the columns to read from it.
    ''' Accepting the dialog marks the F items as changed.
    ''' </summary>
    Private Sub btnSumF_Click(sender As Object, e As EventArgs) Handles btnSumF.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New AP_frmItemSum2
        With Frm
            .ItemData = List.ItemFData

            .ItemID = "FItemID"
            .ItemName = "ItemName1"
            .ColorID = "FColorID"
            .SizeID = "FSizeID"

            .UMID1 = "UMID1"
            .UMID2 = "UMID2"
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"

            .iStatus = iStatus
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then List.IsChangeF = True
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Uses the same summary dialog over the M table, with the M-prefixed item, colour and size
    ''' columns.
    ''' </summary>
    Private Sub btnSumM_Click(sender As Object, e As EventArgs) Handles btnSumM.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New AP_frmItemSum2
        With Frm
            .ItemData = List.ItemMData

            .ItemID = "MItemID"
            .ItemName = "ItemName1"
            .ColorID = "MColorID"
            .SizeID = "MSizeID"

            .UMID1 = "UMID1"
            .UMID2 = "UMID2"
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"

            .iStatus = iStatus
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then List.IsChangeF = False
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' When iStatus is above 1, the grid shown (F, otherwise M) is saved under a new session and
    ''' the balance reads that session. When it is not, the balance reads the stored row ID and
    ''' nothing is saved.
    ''' </summary>
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        If tabDetail.SelectedTabPage Is pageF Then
            If iStatus > 1 Then
                List.SessionID = JS_NewID()
                If Not List.ItemFSave() Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        Else
            If iStatus > 1 Then
                List.SessionID = JS_NewID()
                If Not List.ItemMSave() Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The SO picker returns the session that SO_Load then reads its items from.
    ''' </summary>
    Private Sub btnSO_Click(sender As Object, e As EventArgs) Handles btnCSO.Click
        Dim Frm As New MM_frmOrderGSO
        With Frm
            .StageID = cmbStageID.Text
            .SODate = cldOrderDate.DateTime
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                List.SessionID = .SessionID
                SO_Load()
            End If

        End With
    End Sub
    ''' <summary>
    ''' Same as the CalcM header action, but always passes True to ItemMCalc instead of testing the
    ''' inherited count.
    ''' </summary>
    Private Sub btnCalcM2_Click(sender As Object, e As EventArgs) Handles btnCalcM2.Click
        If iStatus <= 1 Then Exit Sub
        tabDetail.SelectedTabPage = pageM
        With List
            .SessionID = JS_NewID()
            If Not .ItemFSave() Then Exit Sub
            .ItemMCalc(True)
        End With
        dgcItemM.DataSource = List.ItemMBind
        List.IsChangeF = False
    End Sub

    ''' <summary>
    ''' JS_ErrorValidate returns True on invalid input, so an empty or invalid MR number stops here.
    ''' Otherwise the typed number itself becomes the session.
    ''' </summary>
    Private Sub btnMRID_Click(sender As Object, e As EventArgs) Handles btnMRID.Click
        If JS_ErrorValidate(txtMRID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtMRID.Text

        MR_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMPID_Click(sender As Object, e As EventArgs) Handles btnMPID.Click
        If JS_ErrorValidate(txtMPID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtMPID.Text

        MP_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' BefSave(1) must pass before importing. The template name is the menu ID followed by
    ''' "D.xlsx", e.g. menu "MO" gives "MOD.xlsx".
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim Frm As New AP_ImportExcel
        With Frm
            .Excel = MenuAllow.MenuID & "D.xlsx"
        End With
        If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Any error during import jumps to L0, so the wait form is closed in both cases. A
            ' successful run falls through to L0 with Err.Number 0 and shows no message.
            On Error GoTo L0
            JS_WaitFormShow()

            List.ItemFExcel()
            dgcItemF.DataSource = List.ItemFBind
            For Each Row As DataRow In List.ItemFData.Rows
                QtyCalc.CalcQty(Row, "QtyUM1")
            Next
L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then XtraMessageBox.Show(Err.Description)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The MR picker fills txtMRID and sets the session from the chosen document. MR_Load still
    ''' reads header info by txtMRID.Text.
    ''' </summary>
    Private Sub txtMRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMRID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False

        Dim Frm As New MM_frmOrderGMR
        With Frm
            .TransID1 = "MR"
            .TransID2 = MenuAllow.MenuID
            .ObjectID = cmbObjectID.Text
            .StageID = cmbStageID.Text
            .MRDate = cldOrderDate.DateTime
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtMRID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                MR_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Works like the MR picker but sets no ObjectID, and the session it returns feeds MP_Load.
    ''' </summary>
    Private Sub txtMPID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMPID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False

        Dim Frm As New MM_frmOrderGMP
        With Frm
            .TransID2 = MenuAllow.MenuID
            .StageID = cmbStageID.Text
            .MPDate = cldOrderDate.DateTime
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtMPID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                MP_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Pressing Enter runs the same validation and load as clicking btnMPID.
    ''' </summary>
    Private Sub txtMPID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMPID.KeyDown
        If e.KeyCode = Keys.Enter Then btnMPID_Click(btnMPID, New EventArgs)
    End Sub

    Private Sub txtMRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMRID.KeyDown
        If e.KeyCode = Keys.Enter Then btnMRID_Click(btnMRID, New EventArgs)
    End Sub

    ''' <summary>
    ''' Fetches the MR items and header info, recomputes every F row's quantities from QtyUM1,
    ''' rebinds the F and S grids and shows the F page.
    ''' </summary>
    Private Sub MR_Load()
        JS_WaitFormShow()

        '========Bind Item tu phieu MR
        List.ItemMR_Get("MR")
        List.InfoMR_Get(txtMRID.Text)
        For Each Row As DataRow In List.ItemFData.Rows
            QtyCalc.CalcQty(Row, "QtyUM1")
        Next
        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind

        tabDetail.SelectedTabPage = pageF

        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Same sequence as MR_Load for an MP source, with no argument passed to either List call.
    ''' </summary>
    Private Sub MP_Load()
        JS_WaitFormShow()

        List.ItemMP_Get()
        List.InfoMP_Get()
        For Each Row As DataRow In List.ItemFData.Rows
            QtyCalc.CalcQty(Row, "QtyUM1")
        Next
        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind

        tabDetail.SelectedTabPage = pageF

        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Loads SO items only, with no header info step, and then recomputes and rebinds like the MR
    ''' and MP loads.
    ''' </summary>
    Private Sub SO_Load()
        JS_WaitFormShow()

        List.ItemSO_Get()
        For Each Row As DataRow In List.ItemFData.Rows
            QtyCalc.CalcQty(Row, "QtyUM1")
        Next
        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind

        tabDetail.SelectedTabPage = pageF

        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Builds report parameters for the clicked order row and dispatches by menu Tag. Rows below 0
    ''' are ignored, and a Tag outside MM81 to MM89 builds the parameters but prints nothing.
    ''' </summary>
    Private Sub dgvList_MenuClick(sender As Object, e As EventArgs) Handles dgvList.MenuClick
        If sender.RowIndex < 0 Then Exit Sub
        Dim Row As DataRow = dgvList.GetDataRow(sender.RowIndex)

        Dim Rpt As New JS_ParaFR
        With Rpt
            .ReportID = sender.Tag
            .SessionID = JS_NewID()
            .PeriodID = JS_PeriodID
            ' MM84 takes its date range from the row's Date1 and Date2. Every other report runs
            ' from the order date to JS_EndDate.
            If sender.Tag.Equals("MM84") Then
                .Date1 = Row.Item("Date1")
                .Date2 = Row.Item("Date2")
            Else
                .Date1 = cldOrderDate.DateTime
                .Date2 = JS_EndDate
            End If

            ' Only MOID comes from the row; the other IDs are set to "%".
            .BranchID = "%"
            .SOID = "%"
            .MPID = "%"
            .MOID = Row.Item("OrderID")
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

            .OptionText = Me.Text & ": " & .MOID

        End With

        Select Case sender.Tag
            Case "MM81" : MM_Print.MOTrialF(Rpt)
            Case "MM82" : MM_Print.MOTrialM(Rpt)
            Case "MM83" : MM_Print.MOBalM(Rpt)
            Case "MM84" : MM_Print.MOschd(Rpt)
            Case "MM85" : MM_Print.MOListME(Rpt)
            Case "MM86" : MM_Print.MOListMFM(Rpt)
            Case "MM87" : MM_Print.MOListMFF(Rpt)
            Case "MM88" : MM_Print.MOclosed(Rpt)
            Case "MM89" : MM_Print.MOTrial(Rpt)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the item grid's context menu. MNS runs a norm check on the F items and MNO opens
    ''' another menu for the clicked item.
    ''' </summary>
    Private Sub dgvItemF_MenuClick(sender As Object, e As EventArgs) Handles dgvItemF.MenuClick
        If sender.RowIndex < 0 Then Exit Sub

        Select Case sender.Tag
            Case "MNS"
                Dim Frm As New AP_clsNormStatus()
                ' When editable, the F items are saved under a new session and reloaded, and the
                ' check runs against that session. When not editable, it uses the stored row ID
                ' and the current table.
                If iStatus > 1 Then
                    List.SessionID = JS_NewID()
                    If Not List.ItemFSave() Then Exit Sub
                    List.ItemFLoad(True)
                    With Frm
                        .TransID = "MO"
                        .MRowID = List.SessionID
                        .ItemData = List.ItemFData
                        .iNormCheck()
                    End With
                Else
                    With Frm
                        .TransID = "MO"
                        .MRowID = txtMRowID.Text
                        .ItemData = List.ItemFData
                        .iNormCheck()
                    End With
                End If

            Case "MNO"
                Dim Frm As New JS_MenuAllow
                With Frm
                    .MenuID = "MN"
                    ' The entry key joins item, colour and size with "|", e.g. "A01|RED|M".
                    .EntryID = dgvItemF.GetRowCellValue(sender.RowIndex, "FItemID") & "|" _
                    & dgvItemF.GetRowCellValue(sender.RowIndex, "FColorID") & "|" _
                    & dgvItemF.GetRowCellValue(sender.RowIndex, "FSizeID")

                    AP_Menu.MenuMdi(Frm)
                End With
        End Select

    End Sub
End Class
