' Handles the order form's combo lookups, data bindings, detail grids, pre-save validation and
' document numbering. ComboLoad fills the header and status combos, and DataBind ties header
' controls to List.ListBind. DataFind loads the list and gives the same binding source to the list
' grid and the action bar, so all of them follow one current row. DetailLoad fills the item lists
' and binds them through ItemBind, while BefSave and SetAutoID read the bound controls back into
' List before checking or numbering the order. iStatus and MenuAllow.MenuID drive most of these
' decisions.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Partial Public Class OM_frmOrder
    Inherits Welvotro.Libs.JS_Form

#Region "Progress"
    ''' <summary>
    ''' Frw gets its TransID before DataLoad runs. The branch and stage combos list only rows with
    ''' IsLocked=0. The header store combo takes only JS_dtStore rows whose iStore byte is 2, while
    ''' the grid store column in GridF takes iStore 0 or 1. The two AP_cmbSystemList instances
    ''' differ only in FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()
        CalcMS.QtyUM3 = "QtyUM3"
        'Combo
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbStoreList
            .IsAllow = False
            .Combo = cmbStoreID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtStore Where row.Field(Of Byte)("iStore") = 2 Select row), JS_dtStore))
        End With
        With New CL_cmbPMStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub
#End Region
#Region "Data"
    ''' <summary>
    ''' Every control binds to List.ListBind with formatting enabled, so changing that source's
    ''' position refreshes the whole header at once. WinForms rejects a second binding to the same
    ''' control property, so this must run only once per form.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtOrderID.DataBindings.Add(New Binding("Text", List.ListBind, "OrderID", True))
        cldOrderDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "OrderDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbStoreID.DataBindings.Add(New Binding("Text", List.ListBind, "StoreID", True))
        cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        prgMF.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrMF", True))
        prgMM.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrMM", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        chkIsWrap.DataBindings.Add(New Binding("Checked", List.ListBind, "IsWrap", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))

        chkIsDebtM.DataBindings.Add(New Binding("Checked", List.ListBind, "IsDebtM", True))
    End Sub
    ''' <summary>
    ''' The list grid and the action bar share List.ListBind with the header controls, so a row
    ''' selected in the grid is the row shown and acted on.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' txtFItemID marks whether binding has already happened. The Item*Bind sources are reused
    ''' between loads, so a repeat call returns early instead of adding duplicate bindings. The S
    ''' and M item panels bind to their own sources but share the UMID and Factor field names.
    ''' </summary>
    Private Sub ItemBind()
        If txtFItemID.DataBindings.Count > 0 Then Return
        txtFItemID.DataBindings.Add(New Binding("Text", List.ItemFBind, "FItemID", True))
        txtFUMID1.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID1", True))
        txtFUMID2.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID2", True))
        txtFUMID3.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID3", True))
        nudFFactor.DataBindings.Add(New Binding("Value", List.ItemFBind, "Factor", True))
        nudFFactor1.DataBindings.Add(New Binding("Value", List.ItemFBind, "Factor1", True))
        nudFFactor3.DataBindings.Add(New Binding("Value", List.ItemFBind, "Factor3", True))

        txtSItemID.DataBindings.Add(New Binding("Text", List.ItemSBind, "FItemID", True))
        txtSUMID1.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID1", True))
        txtSUMID2.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID2", True))
        txtSUMID3.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID3", True))
        nudSFactor1.DataBindings.Add(New Binding("Value", List.ItemSBind, "Factor1", True))
        nudSFactor3.DataBindings.Add(New Binding("Value", List.ItemSBind, "Factor3", True))

        txtMItemID.DataBindings.Add(New Binding("Text", List.ItemMBind, "MItemID", True))
        txtMUMID1.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID1", True))
        txtMUMID2.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID2", True))
        txtMUMID3.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID3", True))
        nudMFactor1.DataBindings.Add(New Binding("Value", List.ItemMBind, "Factor1", True))
        nudMFactor3.DataBindings.Add(New Binding("Value", List.ItemMBind, "Factor3", True))
    End Sub
    ''' <summary>
    ''' Does nothing until the form is shown. The F and M lists are loaded before ItemBind, and both
    ''' calculators have IsCalculating cleared only after the three grids point at their sources.
    ''' </summary>
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        If Not IsShowed Then Return
        List.ItemFLoad(IsTemp)
        List.ItemMLoad(IsTemp)
        ItemBind()

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        dgcItemM.DataSource = List.ItemMBind
        CalcF.IsCalculating = False
        CalcMS.IsCalculating = False
    End Sub
#End Region
#Region "Actions"
    ''' <summary>
    ''' Info is filled from the bound header controls, so the row being acted on must already be
    ''' current. The tab switches to pageDoc first.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldOrderDate.DateTime
            .ActionBarGet()
        End With
    End Sub


    ''' <summary>
    ''' With isGetID True, the next number goes into txtOrderID and ListWrite then copies the
    ''' controls, including that number, into List. With isGetID False, a fixed ID is requested and
    ''' the whole TransCode object is handed to List.Code. Either way the code depends on the date,
    ''' branch and object values currently in the controls.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim TransCode As New AD_clsTransCode
        With TransCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldOrderDate.Text
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""
            If isGetID Then
                .GetNextID()
                txtOrderID.Text = .NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = TransCode
            End If
        End With
    End Sub
    ''' <summary>
    ''' ListWrite runs first, so List holds the screen values that the item and balance checks read.
    ''' VB's Or does not short-circuit, so every empty field in a group gets its error mark, not
    ''' just the first. Step 1 checks only branch and object and then jumps to success. Every
    ''' failure jumps to p100 with the result still False, which shows the ErrorSave alert.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(cmbBranchID, "") = True Or JS_ErrorValidate(slkObjectID, "") = True Then GoTo p100
        If _Step = 1 Then GoTo p99
        txtMemo2.Focus()

        If JS_ErrorValidate(txtMemo1, "") = True Or
            JS_ErrorValidate(cmbStageID, "") = True Or
            JS_ErrorValidate(cmbStoreID, "") = True Then GoTo p100
        ' DateDiff counts whole days from today to the order date. A date four days ahead gives 4
        ' and fails, three days ahead gives 3 and passes, and past dates are never rejected here.
        If DateDiff(DateInterval.Day, Today, cldOrderDate.DateTime) > 3 Then
            JS_ErrorPro.SetError(cldOrderDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo p100
        End If
        If Not IsCheckItemF() Then GoTo p100
        If Not IsCheckItemS() Then GoTo p100
        If Not IsCheckItemM() Then GoTo p100

        ' A True result from MM_IsCheckWrap aborts the save, while the balance check below aborts
        ' on False.
        If MM.Func.MM_IsCheckWrap(List.ItemFData, List.ItemMData, chkIsWrap.Checked) Then GoTo p100
        If Not MM.Func.MM_IsCheckBalance(List.ItemFData, List.ItemMData) Then GoTo p100
        ' Only an auto-numbered transaction in status 2 takes a fixed ID from SetAutoID(False). In
        ' every other case the user-typed order ID must be filled and must not already exist in
        ' the list.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID(False)
        Else
            If JS_ErrorValidate(txtOrderID, "") = True Then GoTo p100
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtOrderID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtOrderID, "Số chứng từ bị trùng.")
                GoTo p100
            End If
        End If
p99:
        BefSave = True
p100:
        If Not BefSave Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function
#End Region
#Region "Grid"
    ''' <summary>
    ''' The saved band layout is keyed by the menu ID plus "F" and is applied before the behaviour
    ''' options, and sorting is turned off. Each column editor is TryCast to JS_ComboX, so a column
    ''' whose editor is another type leaves cmb as Nothing.
    ''' </summary>
    Private Sub GridF()
        With dgcItemF
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "FItemID"
        End With
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID & "F"
            .BandGrid = dgbItemF
            .Layout()
        End With
        With dgbItemF
            .MenuID = "MN"
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
            'Customize Col
            .Columns("FItemID").MinWidth = 150
        End With

        'Combo Store x ItemID
        With New CL_cmbStoreList
            Dim cmb As JS_ComboX = TryCast(dgbItemF.Columns("StoreID").ColumnEdit, JS_ComboX)
            .IsAllow = False
            .ComboX = cmb
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtStore Where {0, 1}.Contains(row.Field(Of Byte)("iStore")) Select row), JS_dtStore))
        End With
        'Combo VerID x ItemID
        With New CL_cmbPMVer
            Dim cmb As JS_ComboX = TryCast(dgbItemF.Columns("VerID").ColumnEdit, JS_ComboX)
            .ComboX = cmb
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        'Combo UMID x ItemID
        With New CL_cmbItemUM
            Dim cmb As JS_ComboX = TryCast(dgbItemF.Columns("UMID").ColumnEdit, JS_ComboX)
            .ComboX = cmb
            .DataSet(JS_dtUnit.Copy)
        End With
        'Combo Type VAT and application VAT
        With New CL_cmbVatList
            ' Only VAT rows that are neither output nor after-VAT are offered, filtered from
            ' JS_dtVat. The unit combo above gets a copy of JS_dtUnit rather than the shared
            ' table.
            Dim cmb As JS_ComboX = TryCast(dgbItemF.Columns("VatID").ColumnEdit, JS_ComboX)
            .ComboX = cmb
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtVat Where row.Field(Of Boolean)("IsOutput") = False AndAlso row.Field(Of Boolean)("IsAftVat") = False Select row), JS_dtVat))
        End With
    End Sub
    ''' <summary>
    ''' Appends a blank F item row only while iStatus is above 1, no grid filter is active, OO1 is
    ''' not disabled and ItemFData exists. AcceptChanges marks every existing row as Unchanged
    ''' before totals are refreshed.
    ''' </summary>
    Private Sub FItemAddRow()
        If iStatus <= 1 Then Exit Sub
        If dgbItemF.ActiveFilter.Count > 0 Then Exit Sub
        If Frw.IsDisable("OO1") Then Exit Sub
        If List.ItemFData Is Nothing Then Exit Sub
        List.ItemFData.AcceptChanges()
        dgbItemF.UpdateTotalSummary()
        ' An empty grid always gets a row. Otherwise the focused row must be the last one and have
        ' a filled FItemID. With 5 rows, handle 4 proceeds and handle 3 exits. A DBNull FItemID
        ' does not equal "", so it does not block the new row.
        If dgbItemF.RowCount <= 0 Then
        Else
            If dgbItemF.FocusedRowHandle < dgbItemF.RowCount - 1 Then Exit Sub
            If dgbItemF.GetRowCellValue(dgbItemF.FocusedRowHandle, "FItemID").Equals("") Then Exit Sub
        End If
        List.ItemFNew()
    End Sub

#End Region
End Class
