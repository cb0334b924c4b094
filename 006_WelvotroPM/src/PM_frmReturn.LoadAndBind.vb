' Fills the lookups, combos, grids and find bar of a return-document form and binds its editors to
' the rows held in List. ComboLoad and the four grid loaders fill the controls, GridList lays out
' the list grid, and DataBind ties each editor to a field of List.ListBind. FindBarLoad sets the
' default filters and runs a find, Thrilldown swaps these for one DocumentID filter, and DataFind
' loads List with a where clause and points the grid and action bar at it. LockControl,
' SetActionBar and SetAutoID read the shared iStatus, MenuAllow and the current control values.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Partial Public Class PM_frmReturn
    Inherits JS_Form

    ''' <summary>
    ''' Gives the ItemID editor a fresh CL_slkItemList over a copy of JS_dtItem, not the shared
    ''' table itself. The method hooks itself to AftRefresh only while IsShowed is False, so a
    ''' refresh after the form is shown reloads the rows and returns before adding another handler.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim cmb = CType(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim cls As New CL_slkItemList
        With cls : .SearchX = cmb : .DataSet(JS_dtItem.Copy()) : End With
        If IsShowed Then Return
        AddHandler cmb.AftRefresh, AddressOf Item_DataLoad
    End Sub
    ''' <summary>
    ''' Same pattern as Item_DataLoad, for the ColorID column over a copy of JS_dtColor.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim cmb = CType(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim cls As New CL_slkItemColor
        With cls : .SearchX = cmb : .DataSet(JS_dtColor.Copy()) : End With
        If IsShowed Then Return
        AddHandler cmb.AftRefresh, AddressOf Color_DataLoad
    End Sub
    ''' <summary>
    ''' Same pattern as Item_DataLoad, for the SizeID column over a copy of JS_dtSize.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim cmb = CType(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim cls As New CL_slkItemSize
        With cls : .SearchX = cmb : .DataSet(JS_dtSize.Copy()) : End With
        If IsShowed Then Return
        AddHandler cmb.AftRefresh, AddressOf Size_DataLoad
    End Sub
    ''' <summary>
    ''' Same pattern as Item_DataLoad, for the AbcID column over a copy of JS_dtAbc.
    ''' </summary>
    Private Sub Abc_DataLoad()
        Dim cmb = CType(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim cls As New CL_slkItemAbc
        With cls : .SearchX = cmb : .DataSet(JS_dtAbc.Copy()) : End With
        If IsShowed Then Return
        AddHandler cmb.AftRefresh, AddressOf Abc_DataLoad
    End Sub
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ' The saved layout is keyed by the menu ID, so each menu using this form keeps its own
        ' column setup.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .IsCustomSelection = True
            ' When the default settings track quantity only, both amount columns are hidden.
            If AP_Shared.DefaultPM.IsOnlyQty Then
                .Columns("OrglAmt").Visible = False : .Columns("BaseAmt").Visible = False
            End If
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim fdDate As New JS_Find, fdLoad As New JS_Find

        ' iLoad picks the default filter: 1 gives documents dated today, 2 gives PeriodID Like the
        ' current period, and any other value gives IsNoneVat = 1 with iHadPV <= 1. In cases 1 and
        ' 2 fdLoad gets no fields but is still added to the defaults.
        Select Case List.Trans.iLoad
            Case 1 : With fdDate : .DataField = "DocumentDate" : .DataFunc = "=" : .DataValue = JS_CurrentDate : End With
            Case 2 : With fdDate : .DataField = "PeriodID" : .DataFunc = "Like" : .DataValue = JS_PeriodID : End With
            Case Else : With fdDate : .DataField = "IsNoneVat" : .DataFunc = "=" : .DataValue = 1 : End With : With fdLoad : .DataField = "iHadPV" : .DataFunc = "<=" : .DataValue = 1 : End With
        End Select
        ' Except adds the fixed condition G.TransID = menu ID to every find. The saved find for
        ' the menu is loaded before Find runs, so the first list appears at once.
        With JS_FindBar1 : .DockPanel = DockPanel1 : .FindDefaultAdd(fdDate) : .FindDefaultAdd(fdLoad) : .Except = " (G.TransID='" & MenuAllow.MenuID & "')" : .IsLockNoneFind = True : .FindLoad(MenuAllow.MenuID) : .Find() : End With
    End Sub
    ''' <summary>
    ''' Runs only when an EntryID was passed in and iStatus is 1 or less. The defaults are cleared
    ''' so DocumentID is the only filter, and EntryID is reset afterwards so this fires once per
    ''' request.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Return
        If iStatus > 1 Then Return
        Dim fdAdd As New JS_Find
        With fdAdd : .DataField = "DocumentID" : .DataFunc = "Like" : .DataValue = MenuAllow.EntryID : End With
        With JS_FindBar1 : .FindDefaultClear() : .FindDefaultAdd(fdAdd) : .FindLoad(MenuAllow.MenuID) : .Find() : End With
        MenuAllow.EntryID = ""
    End Sub
    Private Sub ComboLoad()
        ' Frw is loaded for this transaction before the other combos.
        Frw.TransID = MenuAllow.MenuID : Frw.DataLoad()

        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID : .Combo = cmbBranchID : .IsAllow = True : .iMRP = 1 : .Where = " WHERE (IsLocked=0)" : .DataLoad()
        End With

        With New CL_cmbAccountList
            ' Debt accounts are those with iAccount 2 or 3, except IDs starting with 3387. For
            ' example, iAccount 2 with ID 131 is kept, but iAccount 3 with ID 338701 is dropped.
            Dim tbLkup = From row In JS_dtAcct Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) AndAlso Not row.Field(Of String)("AccountID").StartsWith("3387") Select row
            .Combo = cmbDebtAcctID : .DataSet(JS_Linq2Table(tbLkup, JS_dtAcct))
        End With
        With New CL_cmbAccountList
            ' VAT accounts are those with iAccount equal to 4, whatever their ID.
            Dim tbLkup = From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 4 Select row
            .Combo = cmbVatAcctID : .DataSet(JS_Linq2Table(tbLkup, JS_dtAcct))
        End With

        With New CL_cmbAccountList
            ' The three import account combos filter by ID prefix only. An ID such as 333121
            ' starts with 3333? No, so it goes only to the VAT-import list below, while 33331 goes
            ' here.
            Dim tbLkup = From row In JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3333") Select row
            .Combo = cmbTaxImpAcctID : .DataSet(JS_Linq2Table(tbLkup, JS_dtAcct))
        End With
        With New CL_cmbAccountList
            Dim tbLkup = From row In JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("33312") Select row
            .Combo = cmbVatImpAcctID : .DataSet(JS_Linq2Table(tbLkup, JS_dtAcct))
        End With

        With New CL_cmbAccountList
            ' 3332 does not overlap the other two prefixes: 33321 matches here but not 3333 or
            ' 33312.
            Dim tbLkup = From row In JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3332") Select row
            .Combo = cmbEcsAcctID : .DataSet(JS_Linq2Table(tbLkup, JS_dtAcct))
        End With

        ' Project, job and cost lookups each get a copy of their shared table.
        With New CL_slkProjList : .Search = slkProjID : .DataSet(JS_dtProj.Copy()) : End With
        With New CL_slkJobList : .Search = slkJobID : .DataSet(JS_dtJob.Copy()) : End With
        With New CL_slkCostList : .Search = slkCostID : .DataSet(JS_dtCost.Copy()) : End With
        With New CL_cmbPaymentList : .Combo = cmbPaymentID : .Where = " WHERE (IsLocked=0)" : .DataLoad() : End With

        With New CL_cmbNationList : .Combo = cmbCusNationID : .Where = " WHERE (IsLocked=0)" : .DataLoad() : End With

        With New CL_slkTruckList : .Search = slkDevTruckID : .Where = " WHERE (T.IsLocked=0)" : .DataLoad() : End With

        With New CL_cmbForgList : .Combo = cmbOrglID : .DataSet(JS_dtOrgl.Copy()) : End With

        ' The three system combos differ only by FilterID, which chooses the group of system
        ' values listed.
        With New AP_cmbSystemList : .Combo = cmbiData : .FilterID = "iData" : .DataLoad() : End With
        With New AP_cmbSystemList : .Combo = cmbiApp : .FilterID = "iApp" : .DataLoad() : End With
        With New AP_cmbSystemList : .Combo = cmbiClosed : .FilterID = "iClosed" : .DataLoad() : End With
    End Sub
    Private Sub LockControl()
        ' Both buttons start disabled, so iStatus 3 and any unlisted value leave them off.
        btnAutoID.Enabled = False : btnWeigh.Enabled = False
        Select Case iStatus
            Case 1
                With List.ListPosition()
                    ' In state 1 AutoID needs the current row to be open (iClosed = 0) and the
                    ' branch to allow edits.
                    btnAutoID.Enabled = .Item("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0)
                End With
                ' Weigh is on if the branch allows either adding or editing.
                btnWeigh.Enabled = cmbBranchID.GetColumnValue("IsAdd", 0) OrElse cmbBranchID.GetColumnValue("IsEdit", 0)
            ' In state 2 AutoID is always on and Weigh stays off.
            Case 2 : btnAutoID.Enabled = True
            Case 3
        End Select
    End Sub
    ''' <summary>
    ''' Binds each editor to one List.ListBind field with formatting on. Run this only once, because
    ''' adding a second binding for the same control property throws.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        ' Date editors bind DateTime, the time editor binds Time, check boxes bind Checked, and
        ' the rate editor binds Value, rather than Text.
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))

        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        slkDebtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtObjID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        cmbTaxImpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "TaxImpAcctID", True))
        cmbVatImpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatImpAcctID", True))
        cmbEcsAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "EcsAcctID", True))

        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        slkJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        slkCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))

        chkiHadPV.DataBindings.Add(New Binding("Checked", List.ListBind, "iHadPV", True))
        chkIsNoneVat.DataBindings.Add(New Binding("Checked", List.ListBind, "IsNoneVat", True))
        chkIsImport.DataBindings.Add(New Binding("Checked", List.ListBind, "IsImport", True))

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

        cmbCusNationID.DataBindings.Add(New Binding("Text", List.ListBind, "CusNationID", True))

        txtCusNo.DataBindings.Add(New Binding("Text", List.ListBind, "CusNo", True))
        cldCusDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "CusDate", True))
        txtCusText.DataBindings.Add(New Binding("Text", List.ListBind, "CusText", True))
        txtCusItem.DataBindings.Add(New Binding("Text", List.ListBind, "CusItem", True))
        txtCusTruck.DataBindings.Add(New Binding("Text", List.ListBind, "CusTruck", True))

        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))
    End Sub
    Private Sub DataFind(ByVal [where] As String)
        ' List is reloaded first, so the grid and action bar below both point at the freshly
        ' loaded List.ListBind.
        List.ListLoad([where])
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        ' The find panel auto-hides once results are shown.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub SetActionBar()
        ' Switches to the document page before the action bar is refreshed.
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1 : .IsAllow = True
            ' The save state comes from iStatus, and the row key, branch and date are read from
            ' the bound controls at call time, so those must already show the current row.
            .Info.iSave = iStatus : .Info.Trans.TransID = MenuAllow.MenuID : .Info.MRowID = CStr(txtMRowID.Text) : .Info.BranchID = cmbBranchID.Text : .Info.DocumentDate = cldDocumentDate.DateTime : .ActionBarGet()
        End With
    End Sub
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim clsCode As New AD_clsTransCode
        With clsCode
            ' CByte on cmbiData.Text throws if the text is empty or not a number from 0 to 255, so
            ' a data type must be chosen first.
            .TransID = MenuAllow.MenuID : .EntryDate = cldDocumentDate.DateTime : .DataID = CByte(cmbiData.Text) : .BranchID = cmbBranchID.Text : .ObjectID = slkObjectID.Text : .BankAcnoID = ""
            ' In this one-line If, all three steps before Else run when isGetID is True: the next
            ' ID fills txtDocumentID and the row is written. Otherwise only a fixed ID is fetched
            ' and the code object is handed to List.Code.
            If isGetID Then .GetNextID() : txtDocumentID.Text = clsCode.NextID : List.ListWrite() Else .GetFixedID() : List.Code = clsCode
        End With
    End Sub
End Class
