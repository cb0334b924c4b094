' Sets up the invoice form: lookup lists, grid layout, find bar, editor bindings, and list and
' item loading. DataFind loads the list for a where clause and gives the same List.ListBind to the
' grid and the action bar. DataBind ties every header editor to that same ListBind, so the editors
' follow the grid's current row. ItemLoad, SetActionBar and SetAutoID then read the header values
' back from those bound editors, so they depend on DataBind having run and on a row being current.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class OM_frmInvoice
    Inherits JS_Form

    ''' <summary>
    ''' Fills the vendor lookup with JS_dtObject rows whose IsVendor is true and the staff lookup
    ''' with rows whose IsEmployee is true. Field(Of Boolean) throws if either column holds DBNull.
    ''' </summary>
    Private Sub Object_DataLoad()

        Dim cmbObjectList As New CL_slkObjectList
        Dim cmbStaffList As New CL_slkObjectList

        With cmbObjectList
            .Search = Me.slkObjectID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtObject
                                           Where row.Field(Of Boolean)("IsVendor")
                                           Select row), JS_Common.JS_dtObject))
        End With
        With cmbStaffList
            .Search = Me.slkStaffID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtObject
                                           Where row.Field(Of Boolean)("IsEmployee")
                                           Select row), JS_Common.JS_dtObject))
        End With

        ' The AftRefresh handlers are attached only on calls made before IsShowed is set. A
        ' refresh after the form is shown rebuilds both lists without adding another handler. Each
        ' call made before then adds one more.
        If Me.IsShowed Then Exit Sub
        AddHandler Me.slkObjectID.AftRefresh, AddressOf Me.Object_DataLoad
        AddHandler Me.slkStaffID.AftRefresh, AddressOf Me.Object_DataLoad

    End Sub

    ''' <summary>
    ''' Fills the form with the list grid and applies the layout stored under the menu ID. Custom
    ''' row selection is turned on after the layout is applied.
    ''' </summary>
    Private Sub GridList()

        Me.dgcList.Dock = DockStyle.Fill

        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = Me.MenuAllow.MenuID
            .GridView = Me.dgvList
            .Layout()
        End With
        Me.dgvList.IsCustomSelection = True

    End Sub

    Private Sub FindBarLoad()

        Dim Find As New JS_Find

        ' When iLoad is 1, the default filter is documents dated JS_CurrentDate. Any other value,
        ' including 0, filters by the current PeriodID instead.
        Select Case Me.List.Trans.iLoad

            Case 1

                With Find
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With

            Case Else

                With Find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With

        End Select

        With Me.JS_FindBar1
            .DockPanel = Me.DockPanel1
            .FindDefaultAdd(Find)
            ' Limits every search to rows whose G.TransID equals this menu ID. The ID is placed
            ' into the SQL text as it stands.
            .Except = " (G.TransID='" & Me.MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            ' FindLoad and Find must follow FindDefaultAdd so the default filter is part of the
            ' first search.
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
        Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

    End Sub

    ''' <summary>
    ''' Opens one document passed in through MenuAllow.EntryID. It replaces the default filters with
    ''' a DocumentID filter and reruns the search. It does nothing when no entry is pending or when
    ''' iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()

        If Me.MenuAllow.EntryID.Equals("") Then Exit Sub
        If Me.iStatus > 1 Then Exit Sub

        Dim ftDocumentID As New JS_Find
        With ftDocumentID
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = Me.MenuAllow.EntryID
        End With

        With Me.JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(ftDocumentID)
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID stops later calls from reapplying the same drill-down.
        Me.MenuAllow.EntryID = ""

    End Sub

    Private Sub ComboLoad()

        With New AD_cmbBranchList
            .MenuID = Me.MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' The debt account list takes accounts whose iAccount is 2 or 3. The VAT list below takes
        ' only iAccount 4.
        Dim cmbDebtAcctList As New CL_cmbAccountList

        With cmbDebtAcctList
            .Combo = Me.cmbDebtAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct
                                           Where {2, 3}.Contains(row.Field(Of Byte)("iAccount"))
                                           Select row), JS_Common.JS_dtAcct))
        End With

        Dim cmbVatAcctList As New CL_cmbAccountList

        With cmbVatAcctList
            .Combo = Me.cmbVatAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct
                                           Where row.Field(Of Byte)("iAccount") = 4
                                           Select row), JS_Common.JS_dtAcct))
        End With

        With New CL_cmbPaymentList
            .Combo = Me.cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = Me.cmbiData
            .FilterID = "iData"
            .DataLoad()
            ' RowRemove must come after DataLoad, because the list holds no rows until it is
            ' loaded.
            .RowRemove(2)
        End With
        With New AP_cmbSystemList
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Every binding uses List.ListBind, so moving the current row in the grid updates all editors
    ''' together. Formatting is enabled so that date and code values are converted. Call this only
    ''' once: WinForms throws ArgumentException when a second binding is added for the same control
    ''' property.
    ''' </summary>
    Private Sub DataBind()

        Me.txtMRowID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "MRowID", True))
        Me.txtDocumentID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "DocumentID", True))
        Me.cldDocumentDate.DataBindings.Add(New Binding("DateTime", Me.List.ListBind, "DocumentDate", True))
        Me.cmbBranchID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "BranchID", True))
        Me.slkObjectID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "ObjectID", True))
        Me.txtMemo1.DataBindings.Add(New Binding("Text", Me.List.ListBind, "Memo1", True))
        Me.txtMemo2.DataBindings.Add(New Binding("Text", Me.List.ListBind, "Memo2", True))

        Me.cmbiData.DataBindings.Add(New Binding("Text", Me.List.ListBind, "iData", True))
        Me.cmbiApp.DataBindings.Add(New Binding("Text", Me.List.ListBind, "iApp", True))
        Me.cmbiClosed.DataBindings.Add(New Binding("Text", Me.List.ListBind, "iClosed", True))

        Me.cldDebtDate.DataBindings.Add(New Binding("DateTime", Me.List.ListBind, "DebtDate", True))
        Me.cmbPaymentID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "PaymentID", True))
        Me.slkStaffID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "StaffID", True))
        Me.cmbDebtAcctID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "DebtAcctID", True))
        Me.cmbVatAcctID.DataBindings.Add(New Binding("Text", Me.List.ListBind, "VatAcctID", True))
        Me.txtInvForm.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvForm", True))
        Me.txtInvSeri.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvSeri", True))
        Me.txtInvNo.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvNo", True))
        Me.cldInvDate.DataBindings.Add(New Binding("DateTime", Me.List.ListBind, "InvDate", True))
        Me.txtInvName.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvName", True))
        Me.txtInvAddr.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvAddr", True))
        Me.txtInvCode.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvCode", True))
        Me.txtInvBuyer.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvBuyer", True))
        Me.txtInvMode.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvMode", True))
        Me.txtInvRemark.DataBindings.Add(New Binding("Text", Me.List.ListBind, "InvRemark", True))

    End Sub

    ''' <summary>
    ''' The grid and the action bar get the same ListBind that the editors are bound to, so all
    ''' three share one current row.
    ''' </summary>
    Private Sub DataFind(where As String)

        Me.List.ListLoad(where)
        Me.dgcList.DataSource = Me.List.ListBind
        Me.JS_ActionBar1.DataSource = Me.List.ListBind

    End Sub

    ''' <summary>
    ''' Loads the detail lines for the current header. Before the form is shown it loads nothing.
    ''' Once shown, it uses the bound txtMRowID text as the session key, so an empty row passes an
    ''' empty key.
    ''' </summary>
    Private Sub ItemLoad()

        If Me.IsShowed = False Then Exit Sub

        Me.List.SessionID = Me.txtMRowID.Text
        Me.List.ItemLoad()

        Me.dgcItem.DataSource = Me.List.ItemData

    End Sub

    ''' <summary>
    ''' Switches to the document page and passes the current save status and header values to the
    ''' action bar, which decides which actions are available.
    ''' </summary>
    Private Sub SetActionBar()

        Me.tabList.SelectedTabPage = Me.pageDoc

        With Me.JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = Me.iStatus
            .Info.Trans.TransID = Me.MenuAllow.MenuID
            .Info.MRowID = Me.txtMRowID.Text
            .Info.BranchID = Me.cmbBranchID.Text
            .Info.DocumentDate = Me.cldDocumentDate.DateTime

            .ActionBarGet()
        End With

    End Sub

    ''' <summary>
    ''' Builds a transaction code from the current header editors. CByte throws if cmbiData's text
    ''' is empty, not numeric, or outside 0 to 255.
    ''' </summary>
    Private Sub SetAutoID(isGetID As Boolean)

        Dim Code As New AD_clsTransCode
        With Code
            .TransID = Me.MenuAllow.MenuID
            .EntryDate = Me.cldDocumentDate.DateTime
            .DataID = CByte(Me.cmbiData.Text)
            .BranchID = Me.cmbBranchID.Text
            .ObjectID = Me.slkObjectID.Text
            .BankAcnoID = ""

            ' With isGetID true, the next number is written into txtDocumentID, and only then is
            ' ListWrite called. With isGetID false, a fixed ID is worked out and the whole code
            ' object is handed to List.
            If isGetID Then
                .GetNextID()
                Me.txtDocumentID.Text = .NextID
                Me.List.ListWrite()
            Else
                .GetFixedID()
                Me.List.Code = Code
            End If
        End With

    End Sub

End Class
