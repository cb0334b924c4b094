' Option Compare Text makes this file's = and Like string comparisons case-insensitive. The
' routines prepare the receiving form: they fill the item grid's search editors and the header
' combos from copies of shared tables, lay out the list grid and seed the find bar with default
' filters. DataBind ties every header control to List.ListBind once, so DataFind only has to
' reload List and point the grid and action bar at that same source to refresh the whole screen.
' iStatus drives which buttons LockControl enables and the save mode SetActionBar passes on.
' SetAutoID fills in the document number or stores a fixed code object on List.
Option Compare Text

Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR

Partial Public Class PM_frmReceive : Inherits JS_Form
#Region "DataLoad"
    ''' <summary>
    ''' Fills the ItemID column's search editor from a copy of the shared item table, so the loader
    ''' never changes the shared table. TryCast gives Nothing when the column editor is not a
    ''' JS_SearchX. The handler is added only while IsShowed is False, so the method subscribes
    ''' itself to AftRefresh during setup. Once IsShowed is True, later calls, including those
    ''' raised by AftRefresh, reload the data without adding another subscription.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim specItem As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Call New CL_slkItemList With {.SearchX = specItem}.DataSet(Welvotro.Libs.JS_Common.JS_dtItem.Copy)
        If Not Me.IsShowed Then AddHandler specItem.AftRefresh, AddressOf Item_DataLoad
    End Sub

    ''' <summary>
    ''' Same pattern as Item_DataLoad, applied to the ColorID column and the shared color table.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim specColor As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Call New CL_slkItemColor With {.SearchX = specColor}.DataSet(Welvotro.Libs.JS_Common.JS_dtColor.Copy)
        If Not Me.IsShowed Then AddHandler specColor.AftRefresh, AddressOf Color_DataLoad
    End Sub

    ''' <summary>
    ''' Same pattern as Item_DataLoad, applied to the SizeID column and the shared size table.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim specSize As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Call New CL_slkItemSize With {.SearchX = specSize}.DataSet(Welvotro.Libs.JS_Common.JS_dtSize.Copy)
        If Not Me.IsShowed Then AddHandler specSize.AftRefresh, AddressOf Size_DataLoad
    End Sub

    ''' <summary>
    ''' Same pattern as Item_DataLoad, applied to the AbcID column and its shared table.
    ''' </summary>
    Private Sub Abc_DataLoad()
        Dim specAbc As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        Call New CL_slkItemAbc With {.SearchX = specAbc}.DataSet(Welvotro.Libs.JS_Common.JS_dtAbc.Copy)
        If Not Me.IsShowed Then AddHandler specAbc.AftRefresh, AddressOf Abc_DataLoad
    End Sub
#End Region 'DataLoad

#Region "List"
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ' The saved grid layout is keyed by the menu id, so each transaction menu keeps its own
        ' column setup.
        Call New JS_GridLayout With {.GridID = Me.MenuAllow.MenuID, .GridView = dgvList}.Layout()

        With dgvList
            .IsCustomSelection = True

            ' In a single-line If, every statement after Then is conditional, so both amount
            ' columns are hidden only in quantity-only mode.
            If AP_Shared.DefaultPM.IsOnlyQty Then .Columns("OrglAmt").Visible = False : .Columns("BaseAmt").Visible = False
        End With
    End Sub
#End Region 'List

#Region "JS_Find"
    Private Sub FindBarLoad()
        Dim A As New JS_Find, B As New JS_Find
        ' iLoad picks the default filter: 1 gives today's DocumentDate, 2 gives a Like match on
        ' the current period, and any other value gives IsNoneVat = 1 together with iHadPV <= 1. B
        ' gets fields only in that last case.
        Select Case List.Trans.iLoad
            Case 1 : With A : .DataField = "DocumentDate" : .DataFunc = "=" : .DataValue = JS_Common.JS_CurrentDate : End With
            Case 2 : With A : .DataField = "PeriodID" : .DataFunc = "Like" : .DataValue = JS_Common.JS_PeriodID : End With
            Case Else : With A : .DataField = "IsNoneVat" : .DataFunc = "=" : .DataValue = 1 : End With : With B : .DataField = "iHadPV" : .DataFunc = "<=" : .DataValue = 1 : End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(A)
            .FindDefaultAdd(B)
            ' Except limits every search to rows whose G.TransID equals this menu id, so other
            ' transaction types never show in the list.
            .Except = " (G.TransID='" & Me.MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
    End Sub
#End Region 'JS_Find

#Region "Thrilldown"
    Private Sub Thrilldown()
        ' Returns when no EntryID was handed over. It also returns when iStatus is above 1, so the
        ' current edit is not replaced by a search.
        If MenuAllow.EntryID.Equals("") Then Return
        If iStatus > 1 Then Return

        Dim A As New JS_Find
        With A
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Clears the defaults from FindBarLoad, leaving only the DocumentID filter for this
            ' search.
            .FindDefaultClear()
            .FindDefaultAdd(A)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID makes any later call stop at the first check instead of running the
        ' same search again.
        MenuAllow.EntryID = ""
    End Sub
#End Region 'Thrilldown

#Region "ComboBox"
    Private Sub ComboLoad()
        ' Frw.TransID is set before its DataLoad call, so that call runs with this menu's id.
        Frw.TransID = Me.MenuAllow.MenuID
        Frw.DataLoad()

        Call New AD_cmbBranchList With {.MenuID = Me.MenuAllow.MenuID, .Combo = cmbBranchID, .IsAllow = True, .iMRP = 1, .Where = " WHERE (IsLocked=0)"}.DataLoad()

        ' Debt accounts are those with iAccount 2 or 3, minus any id that starts with 3387. For
        ' example, an iAccount 2 row with id 33871 is excluded.
        Call New CL_cmbAccountList With {.Combo = Me.cmbDebtAcctID}.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) AndAlso Not row.Field(Of String)("AccountID").StartsWith("3387") Select row), JS_Common.JS_dtAcct))
        Call New CL_cmbAccountList With {.Combo = Me.cmbVatAcctID}.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 4 Select row), JS_Common.JS_dtAcct))
        ' Each account combo below is filtered by id prefix. An id such as 333121 starts with
        ' 33312 and so appears in the VAT import list, but not in the 3333 tax list.
        Call New CL_cmbAccountList With {.Combo = Me.cmbTaxImpAcctID}.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3333") Select row), JS_Common.JS_dtAcct))
        Call New CL_cmbAccountList With {.Combo = Me.cmbVatImpAcctID}.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("33312") Select row), JS_Common.JS_dtAcct))
        Call New CL_cmbAccountList With {.Combo = Me.cmbEcsAcctID}.DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("3332") Select row), JS_Common.JS_dtAcct))

        Call New CL_slkProjList With {.Search = Me.slkProjID}.DataSet(JS_Common.JS_dtProj.Copy)
        Call New CL_slkJobList With {.Search = Me.slkJobID}.DataSet(JS_Common.JS_dtJob.Copy)
        Call New CL_slkCostList With {.Search = Me.slkCostID}.DataSet(JS_Common.JS_dtCost.Copy)

        Call New CL_cmbPaymentList With {.Combo = cmbPaymentID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_cmbNationList With {.Combo = cmbCusNationID, .Where = " WHERE (IsLocked=0)"}.DataLoad()
        Call New CL_slkTruckList With {.Search = slkDevTruckID, .Where = " WHERE (T.IsLocked=0)"}.DataLoad()
        Call New CL_cmbForgList With {.Combo = cmbOrglID}.DataSet(Welvotro.Libs.JS_Common.JS_dtOrgl.Copy)

        ' The three status combos share one system list loader and differ only in FilterID.
        Call New AP_cmbSystemList With {.Combo = cmbiData, .FilterID = "iData"}.DataLoad()
        Call New AP_cmbSystemList With {.Combo = cmbiApp, .FilterID = "iApp"}.DataLoad()
        Call New AP_cmbSystemList With {.Combo = cmbiClosed, .FilterID = "iClosed"}.DataLoad()
    End Sub
#End Region 'ComboBox

#Region "iStatus"
    Private Sub LockControl()
        ' Both buttons are disabled first, so any iStatus not matched below leaves them disabled,
        ' and so does status 3, whose branch is empty.
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False

        Select Case iStatus
            Case 1
                With List.ListPosition
                    ' In status 1, AutoID needs the current row to have iClosed = 0 and the branch
                    ' to grant IsEdit. Weigh needs the branch to grant either IsAdd or IsEdit.
                    btnAutoID.Enabled = (.Item("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0))
                    btnWeigh.Enabled = cmbBranchID.GetColumnValue("IsAdd", 0) OrElse cmbBranchID.GetColumnValue("IsEdit", 0)
                End With
            Case 2
                btnAutoID.Enabled = True
            Case 3
        End Select
    End Sub
#End Region 'iStatus

#Region "DataBind"
    ''' <summary>
    ''' Every control is bound to List.ListBind with formatting enabled, so moving the current
    ''' position updates all fields together. This must run only once, because WinForms throws when
    ''' a second binding is added to a property that is already bound.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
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
#End Region 'DataBind

#Region "Current"
    Private Sub DataFind(ByVal where As String)
        ' List is reloaded before the grid and action bar are pointed at ListBind, so both show
        ' the new rows.
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub SetActionBar()
        ' The document tab is selected first, and Info is filled before ActionBarGet reads it.
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            With .Info
                ' The save mode comes straight from iStatus, the same value LockControl uses.
                .iSave = iStatus
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = CStr(txtMRowID.Text)
                .BranchID = cmbBranchID.Text
                .DocumentDate = cldDocumentDate.DateTime
            End With
            .ActionBarGet()
        End With
    End Sub
#End Region 'Current

#Region "AutoID"
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim objCode As New AD_clsTransCode
        With objCode
            .TransID = Me.MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            ' CByte throws when cmbiData.Text is empty or not a number, and when the value is
            ' above 255.
            .DataID = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""
            ' With isGetID True, the next number is fetched, written into txtDocumentID, and then
            ' List.ListWrite runs. Otherwise a fixed id is computed and the whole code object is
            ' stored on List.Code.
            If isGetID Then .GetNextID() : txtDocumentID.Text = .NextID : List.ListWrite() _
            Else .GetFixedID() : List.Code = objCode
        End With
    End Sub
#End Region 'AutoID

End Class 'PM_frmReceive
