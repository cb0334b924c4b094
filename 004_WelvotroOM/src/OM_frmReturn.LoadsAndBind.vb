' Loads and binds the data behind a document form: lookup editors in the item grids, header
' combos, the document list with its find bar, and WinForms bindings from header and item controls
' to the list's binding sources. The list loads through DataFind and the find bar. Header controls
' follow List.ListBind, and detail grids and item text boxes follow the item binding sources once
' DetailLoad runs after the form is shown. LockControl, SetActionBar and SetAutoID then read those
' bound controls together with iStatus to decide which buttons work and which document number is
' issued. Option Compare Text makes = and Like on strings ignore case in this file.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Partial Public Class OM_frmReturn
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Feeds the FColorID column editor of dgvItemS with a Copy of the shared color table, so rows
    ''' the lookup holds are separate from JS_Common.JS_dtColor.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim cmb As New Welvotro.CL.CL_slkItemColor
        ' TryCast yields Nothing if the column editor is not a JS_SearchX, and the AddHandler
        ' below then has no object to attach to, so the column must use that editor type.
        Dim cmbSearchX As Libs.JS_SearchX = TryCast(dgvItemS.Columns("FColorID").ColumnEdit, Libs.JS_SearchX)
        With cmb
            .SearchX = cmbSearchX
            .DataSet(JS_Common.JS_dtColor.Copy())
        End With

        ' The AftRefresh handler reruns this same method, so a refresh reloads the color list;
        ' once IsShowed is True those reruns skip this block and add no further handler.
        If IsShowed = False Then
            AddHandler cmbSearchX.AftRefresh, AddressOf Color_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Color_DataLoad, for the FSizeID column and the shared size table.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim cmb As New Welvotro.CL.CL_slkItemSize
        Dim cmbSearchX As Libs.JS_SearchX = TryCast(dgvItemS.Columns("FSizeID").ColumnEdit, Libs.JS_SearchX)
        With cmb
            .SearchX = cmbSearchX
            .DataSet(JS_Common.JS_dtSize.Copy())
        End With

        If IsShowed = False Then
            AddHandler cmbSearchX.AftRefresh, AddressOf Size_DataLoad
        End If
    End Sub

    ''' <summary>
    ''' Each item grid gets its own lookup object and its own copy of the shared Abc table, so the F
    ''' and S grids do not share one list instance.
    ''' </summary>
    Private Sub Abc_DataLoad()
        Dim cmb As New Welvotro.CL.CL_slkItemAbc
        Dim cmb2 As New Welvotro.CL.CL_slkItemAbc
        Dim cmbSearchXF As Libs.JS_SearchX = TryCast(dgvItemF.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
        Dim cmbSearchXS As Libs.JS_SearchX = TryCast(dgvItemS.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
        With cmb
            .SearchX = cmbSearchXF
            .DataSet(JS_Common.JS_dtAbc.Copy)
        End With
        With cmb2
            .SearchX = cmbSearchXS
            .DataSet(JS_Common.JS_dtAbc.Copy)
        End With

        ' A refresh of either editor reloads both grids, because each handler calls the whole
        ' method.
        If IsShowed = False Then
            AddHandler cmbSearchXF.AftRefresh, AddressOf Abc_DataLoad
            AddHandler cmbSearchXS.AftRefresh, AddressOf Abc_DataLoad
        End If

    End Sub
    ''' <summary>
    ''' Fills the form with the list grid and applies a JS_GridLayout keyed by the menu ID, so the
    ''' layout is tied to this menu.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim gl As New JS_GridLayout
        With gl
            .GridID = MenuAllow.MenuID
            .GridView = dgvList '<= Binding GridView
            .Layout()
        End With
        dgvList.IsCustomSelection = True

    End Sub
    ''' <summary>
    ''' Sets the default filters for the list, chosen by List.Trans.iLoad, then runs the first
    ''' search limited to this menu's transaction ID.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim fBar As New JS_Find
        Dim f As New JS_Find
        ' For example iLoad = 1 gives DocumentDate = current date, iLoad = 2 gives PeriodID Like
        ' the current period, and any other value, including 0, gives IsNoneVat = 1 together with
        ' iHadOV <= 1.
        Select Case List.Trans.iLoad
            Case 1
                With fBar
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With
            Case 2
                With fBar
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With
            Case Else
                With fBar
                    .DataField = "IsNoneVat"
                    .DataFunc = "="
                    .DataValue = 1
                End With
                With f
                    .DataField = "iHadOV"
                    .DataFunc = "<="
                    .DataValue = 1
                End With
        End Select

        ' The dock panel and default filters are set before FindLoad and Find, so the first search
        ' already uses them.
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(fBar)
            .FindDefaultAdd(f)
            ' Except adds the fixed condition G.TransID = menu ID, so only documents of this
            ' transaction are listed whatever the user filters.
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Auto-hide is set after Find, so the panel starts collapsed while the list is already
        ' filled.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Opens one document passed in through MenuAllow.EntryID by replacing the default filters with
    ''' a single DocumentID filter and searching again.
    ''' </summary>
    Private Sub Thrilldown()
        ' Runs only when an entry ID is waiting and iStatus is 1 or below.
        If Not MenuAllow.EntryID.Equals("") AndAlso iStatus <= 1 Then
            Dim f As New JS_Find
            With f
                .DataField = "DocumentID"
                .DataFunc = "Like"
                .DataValue = MenuAllow.EntryID
            End With

            With JS_FindBar1
                .FindDefaultClear()
                .FindDefaultAdd(f)
                .FindLoad(MenuAllow.MenuID)
                .Find()
            End With

            ' Clearing EntryID makes the jump happen once; a later call finds it empty and leaves
            ' the list filters alone.
            MenuAllow.EntryID = ""
        End If
    End Sub

    ''' <summary>
    ''' Fills the header lookups, most through a Where clause and DataLoad, and the account and job
    ''' lists from in-memory tables filtered by LINQ.
    ''' </summary>
    Private Sub ComboLoad()
        ' Frw gets the menu ID before its DataLoad so it loads for this transaction.
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        Dim cmbBranch As New Welvotro.CL.AD_cmbBranchList
        With cmbBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbIEMode As New CL.CL_cmbItemIEMode
        With cmbIEMode
            .Combo = cmbIEModeID
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=2) AND (I.TransID='OT'))"
            .DataLoad()
        End With

        Dim cmbStage As New CL.CL_cmbPMStage
        With cmbStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbDebtAcct As New Welvotro.CL.CL_cmbAccountList
        With cmbDebtAcct
            .Combo = cmbDebtAcctID
            ' Debt accounts are rows with iAccount 2 or 3; the VAT list below takes only 4, so an
            ' account with iAccount 3 shows here but not there.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbVatAcct As New CL.CL_cmbAccountList
        With cmbVatAcct
            .Combo = cmbVatAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 4 Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbExpAcct As New Welvotro.CL.CL_cmbAccountList
        With cmbExpAcct
            .Combo = cmbExpAcctID
            ' Expense accounts are those whose AccountID starts with "627", for example "6271" but
            ' not "6427".
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("627") Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbProj As New Welvotro.CL.CL_slkProjList
        With cmbProj
            .Search = slkProjID
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With


        Dim cmbJob As New Welvotro.CL.CL_slkJobList
        With cmbJob
            .Search = slkJobID
            ' Only jobs whose IsProduct column is True are offered in slkJobID.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtJob Where row.Field(Of Boolean)("IsProduct") Select row), JS_Common.JS_dtJob))
        End With


        Dim cmbCost As New Welvotro.CL.CL_slkCostList
        With cmbCost
            .Search = slkCostID
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With

        '----------------------------------------------------------------
        '   TMS
        Dim cmbPayment As New Welvotro.CL.CL_cmbPaymentList
        With cmbPayment
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbDevTruck As New Welvotro.CL.CL_slkTruckList
        With cmbDevTruck
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbiData As New Welvotro.CL.AP_cmbSystemList
        With cmbiData
            .Combo = Me.cmbiData
            .FilterID = "iData"
            .DataLoad()
            ' RowRemove(2) runs after DataLoad has filled the iData list, removing one entry from
            ' what was loaded.
            .RowRemove(2)
        End With

        Dim cmbiApp As New Welvotro.CL.AP_cmbSystemList
        With cmbiApp
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim cmbClosedList As New Welvotro.CL.AP_cmbSystemList
        With cmbClosedList
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Binds each header control to a column of List.ListBind with formatting on, so moving the
    ''' list position refreshes all of them; run it once, since WinForms rejects a second binding to
    ''' the same control property.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))

        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbIEModeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        cmbStageID.DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        cmbExpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "ExpAcctID", True))

        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        slkJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        slkCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        chkIsWrap.DataBindings.Add(New Binding("Checked", List.ListBind, "IsWrap", True))
        chkIsNoneCost.DataBindings.Add(New Binding("Checked", List.ListBind, "IsNoneCost", True))
        chkIsNoneVat.DataBindings.Add(New Binding("Checked", List.ListBind, "IsNoneVat", True))
        chkIsHadOV.DataBindings.Add(New Binding("Checked", List.ListBind, "iHadOV", True))

        '---------------------------------------------------------------------------------------------
        '   TMS
        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))

        txtInvForm.DataBindings.Add(New Binding("Text", List.ListBind, "InvForm", True))
        txtInvSeri.DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
        txtInvNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvNo", True))
        cldInvDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "InvDate", True))
        txtInvName.DataBindings.Add(New Binding("Text", List.ListBind, "InvName", True))
        txtInvAddr.DataBindings.Add(New Binding("Text", List.ListBind, "InvAddr", True))
        txtInvCode.DataBindings.Add(New Binding("Text", List.ListBind, "InvCode", True))
        txtInvBuyer.DataBindings.Add(New Binding("Text", List.ListBind, "InvBuyer", True))
        txtInvMode.DataBindings.Add(New Binding("Text", List.ListBind, "InvMode", True))
        txtInvRemark.DataBindings.Add(New Binding("Text", List.ListBind, "InvRemark", True))

    End Sub

    ''' <summary>
    ''' Reloads the list for the given where clause and points the grid and action bar at
    ''' List.ListBind, so both follow the same current row as the header controls.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Binds the item detail boxes to the F, S and M binding sources, each set taking an item ID,
    ''' three unit IDs and Factor1.
    ''' </summary>
    Private Sub ItemBind()
        ' The F item box serves as the marker: once it holds a binding, all three sets count as
        ' bound and the method returns, so DetailLoad can call it on every load.
        If txtFItemID.DataBindings.Count > 0 Then Exit Sub

        txtFItemID.DataBindings.Add(New Binding("Text", List.ItemFBind, "FItemID", True))
        txtFUMID1.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID1", True))
        txtFUMID2.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID2", True))
        txtFUMID3.DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID3", True))
        nudFFactor1.DataBindings.Add(New Binding("Value", List.ItemFBind, "Factor1", True))

        ' The S item box reads the FItemID column of ItemSBind, the same column name the F set
        ' uses.
        txtSItemID.DataBindings.Add(New Binding("Text", List.ItemSBind, "FItemID", True))
        txtSUMID1.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID1", True))
        txtSUMID2.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID2", True))
        txtSUMID3.DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID3", True))
        nudSFactor1.DataBindings.Add(New Binding("Value", List.ItemSBind, "Factor1", True))

        txtMItemID.DataBindings.Add(New Binding("Text", List.ItemMBind, "MItemID", True))
        txtMUMID1.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID1", True))
        txtMUMID2.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID2", True))
        txtMUMID3.DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID3", True))
        nudMFactor1.DataBindings.Add(New Binding("Value", List.ItemMBind, "Factor1", True))
    End Sub
    ''' <summary>
    ''' Loads the F and M item lists, binds the item controls, points all four detail grids at their
    ''' sources and resets both calculators.
    ''' </summary>
    Private Sub DetailLoad(IsTemp As Boolean)
        ' Nothing loads until IsShowed is True, so calls during form setup do nothing.
        If Not IsShowed Then Exit Sub

        List.ItemFLoad(IsTemp)
        List.ItemMLoad(IsTemp)
        ItemBind()

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        dgcItemV.DataSource = List.ItemVBind
        dgcItemM.DataSource = List.ItemMBind

        ' IsCalculating is set False after the grids get their sources, so both calculators start
        ' idle on the new rows.
        CalcF.IsCalculating = False
        CalcMS.IsCalculating = False
        CalcMS.QtyUM3 = "QtyUM3" '=> Calc on QtyUM3

    End Sub

    ''' <summary>
    ''' Both buttons start disabled and only iStatus 1 or 2 enable any; 3 and other values keep both
    ''' off.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False
        Select Case iStatus
            Case 1
                Dim r As DataRow = List.ListPosition()
                ' In status 1 AutoID is enabled when the current list row has iClosed = 0 and the
                ' branch combo's IsEdit value is true.
                btnAutoID.Enabled = If(r("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0), True, False)
                ' Weigh also needs an empty DevWeigh box; e.g. iClosed 0, IsEdit true and DevWeigh
                ' "12.5" give AutoID on and Weigh off.
                btnWeigh.Enabled = If(btnAutoID.Enabled AndAlso txtDevWeigh.Text.Equals(""), True, False)
            Case 2
                ' Status 2 enables AutoID only; Weigh stays off from the reset above.
                btnAutoID.Enabled = True
            Case 3
        End Select
    End Sub

    ''' <summary>
    ''' Switches to the document tab and gives the action bar the save status and key header values
    ''' read from the bound controls, then ActionBarGet acts on them.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' Builds a transaction-code request from menu ID, document date, iData, branch and object,
    ''' with BankAcnoID left empty.
    ''' </summary>
    Private Sub SetAutoID(isGetID As Boolean)
        Dim TR As New AP.AD_clsTransCode
        With TR
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""
            ' With isGetID the next number is written into txtDocumentID and BindWrite runs only
            ' after the box holds it.
            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = TR.NextID
                List.BindWrite()
            Else
                ' Otherwise GetFixedID runs and the whole TR object is kept on List.Code instead
                ' of filling the text box.
                .GetFixedID()
                List.Code = TR
            End If
        End With
    End Sub

End Class
