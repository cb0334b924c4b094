' Toolbar and popup-menu handlers for the order form: they pull item lines in from other sources,
' recompute quantities, and open reports or related screens. Most handlers follow one path: save
' the F-item grid under a fresh List.SessionID if needed, have List fetch or compute data for that
' session, run CalcF.CalcQty on each F row, then rebind dgcItemF and dgcItemS and show pageF.
' List.SessionID is the shared handoff between save and load calls, so it must be set before them.
' Around modal work, flpTools.Options.CloseOnOuterClick is turned off and later restored so the
' tools popup stays open while a dialog runs.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.MM
Imports Welvotro.AP
Partial Public Class OM_frmOrder
    Inherits JS_Form

#Region "Declare"
#End Region

#Region "Events"
    Private Sub btnPrice_Click(sender As Object, e As EventArgs) Handles btnPrice.Click
        ' If BefSave(1) fails, the handler stops before CloseOnOuterClick is changed, so there is
        ' nothing to restore.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With List
            ' A new session id keys the save, so the ItemFLoad and ItemOP_Get calls that follow
            ' read back the rows just saved and not those of an earlier session.
            .SessionID = JS_NewID
            ' A failed save jumps to EndFx, which skips the reload and rebinding but still
            ' restores CloseOnOuterClick.
            If Not .ItemFSave Then GoTo EndFx
            .ItemFLoad(True)
            .ItemOP_Get()
        End With

        For Each R As DataRow In List.ItemFData.Rows
            With R
                ' Rows are recomputed with "CostOM" here, while the import and the SO, MR and MP
                ' loads pass "QtyUM1".
                CalcF.CalcQty(R, "CostOM")
            End With
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        tabDetail.SelectedTabPage = pageF
        ' The popup is hidden only on success; the failure path leaves it open.
        flpTools.HidePopup()
EndFx:
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        ' The visible tab decides which grid is saved: pageF saves F items, and any other page
        ' saves M items.
        If tabDetail.SelectedTabPage Is pageF Then
            ' When iStatus is above 1, the current edits are saved under a new session id.
            ' Otherwise the stored record id in txtMRowID is used as the session, so the balance
            ' view reads the order as already stored.
            If iStatus > 1 Then
                List.SessionID = JS_NewID
                If Not List.ItemFSave Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        Else
            If iStatus > 1 Then
                List.SessionID = JS_NewID
                If Not List.ItemMSave Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Dim f As New AP_ImportExcel
        f.Excel = "MOF.xlsx"
        If f.ShowDialog = DialogResult.OK Then
            ' The handler is set only after OK. Any error in the import or recalculation jumps to
            ' EndEx. On success, execution also falls through to EndEx with Err.Number 0, so the
            ' wait form is closed on both paths and a message appears only for an error.
            On Error GoTo EndEx
            JS_WaitFormShow()
            List.ItemFExcel()
            For Each R As DataRow In List.ItemFData.Rows
                CalcF.CalcQty(R, "QtyUM1")
            Next

            dgcItemF.DataSource = List.ItemFBind
            dgcItemS.DataSource = List.ItemSBind
EndEx:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSumF_Click(sender As Object, e As EventArgs) Handles btnSumF.Click
        flpTools.Options.CloseOnOuterClick = False
        With New AP_frmItemSum2
            ' The summary dialog is told which F-grid columns hold item, color, size, the two
            ' units and their quantities.
            .ItemData = List.ItemFData
            .FldItemID = "FItemID" : .FldItemName = "ItemName1" : .FldColorID = "FColorID" : .FldSizeID = "FSizeID"
            .FldUMID1 = "UMID1" : .FldUMID2 = "UMID2"
            .FldQtyUM1 = "QtyUM1" : .FldQtyUM2 = "QtyUM2"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then
                ' After OK, each row's QtyUM is copied from whichever of UMID1, UMID2 or UMID3
                ' first equals its UMID. For example, a row whose UMID equals UMID2 gets QtyUM2,
                ' and a row matching none keeps its QtyUM. Because DBNull.Value equals itself, a
                ' null UMID with a null UMID1 takes QtyUM1.
                For Each R As DataRow In List.ItemFData.Rows
                    With R
                        If .Item("UMID").Equals(R("UMID1")) Then
                            .Item("QtyUM") = R("QtyUM1")
                        ElseIf .Item("UMID").Equals(R("UMID2")) Then
                            .Item("QtyUM") = R("QtyUM2")
                        ElseIf .Item("UMID").Equals(R("UMID3")) Then
                            .Item("QtyUM") = R("QtyUM3")
                        End If
                    End With
                Next
                List.IsChangeF = True
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSumM_Click(sender As Object, e As EventArgs) Handles btnSumM.Click
        flpTools.Options.CloseOnOuterClick = False

        With New AP_frmItemSum2
            ' This is the same dialog as for F items, but it points at the M-item data with the
            ' M-prefixed column names.
            .ItemData = List.ItemMData
            .FldItemID = "MItemID" : .FldItemName = "ItemName1" : .FldColorID = "MColorID" : .FldSizeID = "MSizeID"
            .FldUMID1 = "UMID1" : .FldUMID2 = "UMID2"
            .FldQtyUM1 = "QtyUM1" : .FldQtyUM2 = "QtyUM2"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then
                List.IsChangeF = False
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnCSO_Click(sender As Object, e As EventArgs) Handles btnCSO.Click
        ' The dialog gets the menu id, stage, order date and wrap flag. On OK, its SessionID is
        ' adopted so that SO_Load reads the items for that session.
        With New MM_frmOrderCSO
            .TransID2 = MenuAllow.MenuID
            .StageID = cmbStageID.Text
            .SODate = cldOrderDate.DateTime
            .IsWrap = chkIsWrap.Checked()
            If .ShowDialog(Me) = DialogResult.OK Then
                List.SessionID = .SessionID
                Call SO_Load()
            End If
        End With
    End Sub
    Private Sub btnCalcM2_Click(sender As Object, e As EventArgs) Handles btnCalcM2.Click
        ' Recalculation runs only when iStatus is above 1. The tab switch to pageM happens before
        ' the IsLoading guard, so it occurs even when a load is already running.
        If iStatus <= 1 Then Exit Sub

        tabDetail.SelectedTabPage = pageM
        ' IsLoading blocks re-entry. Once set here, it is cleared at EndFx on both the success and
        ' the failed-save paths.
        If IsLoading Then Exit Sub
        IsLoading = True

        With List
            .SessionID = JS_NewID
            If Not .ItemFSave Then GoTo EndFx

            .ItemFLoad(True)
            ' Passing True here is the only difference from btnReCalcM, which calls
            ' ItemMCalc(False) after the same save and reload.
            .ItemMCalc(True)
        End With

        dgcItemM.DataSource = List.ItemMBind
        ' The M grid has just been rebuilt from the saved F rows, so the F change flag is cleared.
        List.IsChangeF = False
EndFx:
        IsLoading = False
    End Sub

    Private Sub btnReCalcM_MenuItemClick(sender As Object, e As EventArgs) Handles btnReCalcM.MenuItemClick
        ' Same flow as btnCalcM2_Click, but the M items are computed with ItemMCalc(False).
        If iStatus <= 1 Then Exit Sub

        tabDetail.SelectedTabPage = pageM

        If IsLoading Then Exit Sub
        IsLoading = True

        With List
            .SessionID = JS_NewID
            If Not .ItemFSave Then GoTo EndFx

            .ItemFLoad(True)
            .ItemMCalc(False)
        End With

        dgcItemM.DataSource = List.ItemMBind
        List.IsChangeF = False
EndFx:
        IsLoading = False
    End Sub
#End Region

#Region "Master"
    Private Sub btnMRID_Click(sender As Object, e As EventArgs) Handles btnMRID.Click
        ' When JS_ErrorValidate reports a problem, the lookup stops. Otherwise the typed id
        ' becomes the session id that MR_Load reads.
        If JS_ErrorValidate(txtMRID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = txtMRID.Text
            MR_Load()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnMPID_Click(sender As Object, e As EventArgs) Handles btnMPID.Click
        ' Same as btnMRID_Click, using the MP id and MP_Load.
        If JS_ErrorValidate(txtMPID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        With List
            .SessionID = txtMPID.Text
            MP_Load()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMRID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        With New MM_frmOrderGMR
            ' "OR" matches the value MR_Load passes to ItemMR_Get.
            .TransID1 = "OR"
            .TransID2 = MenuAllow.MenuID
            .ObjectID = slkObjectID.Text
            .StageID = cmbStageID.Text
            .MRDate = cldOrderDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The chosen entry id must be in txtMRID before MR_Load, because MR_Load passes
                ' that text to InfoMR_Get.
                txtMRID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                Call MR_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMPID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMPID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False

        With New MM_frmOrderGMP
            .TransID2 = MenuAllow.MenuID
            .StageID = cmbStageID.Text
            .MPDate = cldOrderDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The chosen entry id and session are stored before MP_Load reads them through
                ' List.
                txtMPID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                MP_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtMRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMRID.KeyDown
        ' Pressing Enter in the box runs the same lookup as the button beside it.
        If e.KeyCode = Keys.Enter Then btnMRID_Click(btnMRID, New EventArgs)
    End Sub

    Private Sub txtMPID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMPID.KeyDown
        If e.KeyCode = Keys.Enter Then btnMPID_Click(btnMPID, New EventArgs)
    End Sub

    ''' <summary>
    ''' SO_Load, MR_Load and MP_Load share one shape: show the wait form, fetch by the current
    ''' List.SessionID, recompute every F row from "QtyUM1", rebind both grids and show pageF.
    ''' </summary>
    Private Sub SO_Load()
        JS_WaitFormShow()
        List.ItemSO_Get()
        For Each R As DataRow In List.ItemFData.Rows
            CalcF.CalcQty(R, "QtyUM1")
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        tabDetail.SelectedTabPage = pageF
        JS_WaitFormClose()
    End Sub

    Private Sub MR_Load()
        JS_WaitFormShow()
        With List
            .ItemMR_Get("OR")
            ' Unlike ItemMR_Get, InfoMR_Get is given the id typed or chosen in txtMRID.
            .InfoMR_Get(txtMRID.Text)
        End With

        For Each R As DataRow In List.ItemFData.Rows
            CalcF.CalcQty(R, "QtyUM1")
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        tabDetail.SelectedTabPage = pageF
        JS_WaitFormClose()
    End Sub
    Private Sub MP_Load()
        JS_WaitFormShow()
        With List
            .ItemMP_Get()
            .InfoMP_Get()
        End With

        For Each R As DataRow In List.ItemFData.Rows
            CalcF.CalcQty(R, "QtyUM1")
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        tabDetail.SelectedTabPage = pageF
        JS_WaitFormClose()
    End Sub
#End Region

#Region "Menu"
    Private Sub dgvList_MenuClick(sender As Object, e As EventArgs) Handles dgvList.MenuClick
        ' A negative RowIndex means no row is under the menu, so no report is built.
        If sender.RowIndex < 0 Then Exit Sub
        Dim R As DataRow = dgvList.GetDataRow(sender.RowIndex)
        Dim ParaFR As New JS_ParaFR
        With ParaFR
            .ReportID = sender.Tag
            .SessionID = JS_NewID()
            .PeriodID = JS_PeriodID
            ' Only "MM84" takes its date range from the selected row's Date1 and Date2. Every
            ' other report runs from the order date to JS_EndDate.
            If sender.Tag.Equals("MM84") Then
                .Date1 = R("Date1")
                .Date2 = R("Date2")
            Else
                .Date1 = cldOrderDate.DateTime
                .Date2 = JS_EndDate
            End If
            .BranchID = R("BranchID")
            .MOID = R("OrderID")
            .iData = 1 : .iReport = 1 : .iFilter = 0
            .iReturn = Frw.vPrintMenu()
            .IsChecked = False : .IsBranch = False : .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Text & ": " & .MOID
        End With

        ' The menu tag picks the print routine. A tag not listed builds the parameters but prints
        ' nothing.
        Select Case sender.Tag
            Case "MM81" : MM_Print.MOTrialF(ParaFR)
            Case "MM82" : MM_Print.MOTrialM(ParaFR)
            Case "MM83" : MM_Print.MOBalM(ParaFR)
            Case "MM84" : MM_Print.MOschd(ParaFR)
            Case "MM85" : MM_Print.MOListME(ParaFR)
            Case "MM86" : MM_Print.MOListMFM(ParaFR)
            Case "MM87" : MM_Print.MOListMFF(ParaFR)
            Case "MM88" : MM_Print.MOclosed(ParaFR)
            Case "MM89" : MM_Print.MOTrial(ParaFR)
        End Select
    End Sub

    Private Sub dgbItemF_MenuClick(sender As Object, e As EventArgs) Handles dgbItemF.MenuClick
        If sender.RowIndex < 0 Then Exit Sub
        Select Case sender.Tag
            Case "MNS"
                Dim f As New AP_clsNormStatus
                ' This follows the same save-or-stored pattern as the item balance. When iStatus
                ' is above 1, the F grid is saved and reloaded so the norm check sees the saved
                ' rows under the new session; otherwise txtMRowID is used.
                If iStatus > 1 Then
                    List.SessionID = JS_NewID()
                    If Not List.ItemFSave() Then Exit Sub
                    List.ItemFLoad(True)
                    With f
                        .TransID = "MO" : .MRowID = List.SessionID : .ItemData = List.ItemFData
                        .iNormCheck()
                    End With
                Else
                    With f
                        .TransID = "MO" : .MRowID = txtMRowID.Text : .ItemData = List.ItemFData
                        .iNormCheck()
                    End With
                End If

            Case "MNO"
                Dim M As New JS_MenuAllow
                With M
                    ' EntryID joins the clicked row's item, color and size with "|". For example,
                    ' item A1, color RED and size M give "A1|RED|M".
                    .MenuID = "MN" : .EntryID = dgbItemF.GetRowCellValue(sender.RowIndex, "FItemID") & "|" & dgbItemF.GetRowCellValue(sender.RowIndex, "FColorID") & "|" & dgbItemF.GetRowCellValue(sender.RowIndex, "FSizeID")
                End With
                AP_Menu.MenuMdi(M)
            Case "CLIPR"
                Dim ClsC As New CL.CL_clsItemList
                ' CLIPR and CLI read the ItemID column, not FItemID.
                ClsC.PropPrint(dgbItemF.GetRowCellValue(sender.RowIndex, "ItemID"))

            Case "CLI"
                Dim M As New JS_MenuAllow
                With M
                    .MenuID = "CLI" : .EntryID = dgbItemF.GetRowCellValue(sender.RowIndex, "ItemID")
                    AP_Menu.MenuMdi(M)
                End With
        End Select
    End Sub
#End Region

End Class
