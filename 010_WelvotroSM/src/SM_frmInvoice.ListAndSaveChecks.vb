' Drives the invoice screen's list and entry side: it fills lookup and combo controls from cached
' tables, sets up the list grid and find bar, binds the entry controls, and checks a document
' before it is saved. The find bar's search ends in DataFind, which reloads List and hands the
' same List.ListBind to the grid and the action bar. DataBind ties every entry control to that
' same object, so the controls follow the list's current row. BefSave first copies the controls
' into List with ListWrite and then validates. LockInvoiced reads the current row and locks
' editing when it is marked invoiced. Option Compare Text makes the = and Like operators in this
' file ignore case.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports DevExpress.Data.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports System.Windows.Forms

Partial Public Class SM_frmInvoice
    Inherits Libs.JS_Form

#Region " Khai Bao Bien (biStatus) "
#End Region

#Region " Khai Bao Bien Thu Tuc Noi Bo Trong (iPro) "

    ''' <summary>
    ''' Rebuilds the three search lookups from JS_dtObject on every call: rows flagged IsCustomer
    ''' feed the object and debt-object lookups, and rows flagged IsEmployee feed the staff lookup.
    ''' The AftRefresh handlers point back at this method, so refreshing any one of the three
    ''' lookups reloads all three.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim _cmbIsCustomer As New CL.CL_slkObjectList
        Dim _cmbIsDebt As New CL.CL_slkObjectList
        Dim _cmbIsStaff As New CL.CL_slkObjectList

        ' Field(Of Boolean) cannot convert DBNull, so the IsCustomer and IsEmployee columns must
        ' hold a value on every row.
        Dim _IsCustomer = From row In JS_dtObject.AsEnumerable() Where row.Field(Of Boolean)("IsCustomer") Select row
        Dim _IsStaff = From row In JS_dtObject.AsEnumerable() Where row.Field(Of Boolean)("IsEmployee") Select row

        With _cmbIsCustomer
            .Search = slkObjectID
            .DataSet(JS_Data.JS_Linq2Table(_IsCustomer, JS_dtObject))
        End With

        With _cmbIsDebt
            .Search = slkDebtObjID
            .DataSet(JS_Data.JS_Linq2Table(_IsCustomer, JS_dtObject))
        End With

        With _cmbIsStaff
            .Search = slkStaffID
            .DataSet(JS_Data.JS_Linq2Table(_IsStaff, JS_dtObject))
        End With

        ' Handlers are attached only while IsShowed is still False; once it is True the method
        ' returns after reloading the data.
        If Me.IsShowed Then Exit Sub

        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad
    End Sub
    ''' <summary>
    ''' Lays out the list grid with the layout saved under this menu ID, then turns on the grid's
    ''' custom selection.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim _Layout As New Libs.JS_GridLayout
        With _Layout
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .IsCustomSelection = True
            ' When the shared DefaultSM settings say quantities only, the three base-amount
            ' columns are hidden; those column names must exist in the layout, or Columns(...)
            ' returns nothing and the property access fails.
            If AP.AP_Shared.DefaultSM.IsOnlyQty Then
                .Columns("BaseAmtBefVat").Visible = False
                .Columns("BaseAmtVat").Visible = False
                .Columns("BaseAmtAftVat").Visible = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Chooses the find bar's default filter from List.Trans.iLoad: a value of 1 gives DocumentDate
    ''' = JS_CurrentDate, and any other value gives PeriodID Like JS_PeriodID. The first search then
    ''' runs immediately.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _Find As New Libs.JS_Find

        Select Case List.Trans.iLoad
            Case 1
                With _Find
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else
                With _Find
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Find)
            ' This extra condition is always added to the find bar's filter, so the list only
            ' holds rows whose G.TransID equals this menu ID.
            .Except = " (G.TransID='" + Me.MenuAllow.MenuID + "')"
            .IsLockNoneFind = True
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Jumps the list to a single document when MenuAllow.EntryID is set and iStatus is 1 or less.
    ''' The default filters are replaced by DocumentID Like EntryID before the search runs again.
    ''' </summary>
    Private Sub Thrilldown()
        If Me.MenuAllow.EntryID.Equals("") Then Exit Sub
        If Me.iStatus > 1 Then Exit Sub

        Dim _Find As New Libs.JS_Find
        With _Find
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = Me.MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(_Find)
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID makes the jump happen once; a later call exits at the first check.
        Me.MenuAllow.EntryID = ""
    End Sub

    Private Sub ComboLoad()
        Dim _cmbBranchID As New CL.AD_cmbBranchList
        With _cmbBranchID
            .MenuID = Me.MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbDebtAcctID As New CL.CL_cmbAccountList
        ' Keeps accounts whose iAccount is 2 or 3, except IDs starting with 3387. For example, an
        ' iAccount 3 row with ID 331 is kept, while ID 33871 is dropped.
        Dim _DebtAcct = From row In JS_dtAcct.AsEnumerable() Where New Integer() {2, 3}.Contains(row.Field(Of Byte)("iAccount")) AndAlso Not row.Field(Of String)("AccountID").StartsWith("3387") Select row
        With _cmbDebtAcctID
            .Combo = cmbDebtAcctID
            .DataSet(JS_Data.JS_Linq2Table(_DebtAcct, JS_dtAcct))
        End With

        Dim _cmbVatAcctID As New CL.CL_cmbAccountList
        Dim _VatAcct = From row In JS_dtAcct.AsEnumerable() Where row.Field(Of Byte)("iAccount") = 4 Select row
        With _cmbVatAcctID
            .Combo = cmbVatAcctID
            .DataSet(JS_Data.JS_Linq2Table(_VatAcct, JS_dtAcct))
        End With

        Dim _cmbProjID As New CL.CL_slkProjList
        With _cmbProjID
            .Search = slkProjID
            ' Copy hands the lookup its own DataTable, so filtering or edits in the lookup leave
            ' the shared JS_dtProj alone.
            .DataSet(JS_dtProj.Copy)
        End With

        Dim _cmbPaymentID As New CL.CL_cmbPaymentList
        With _cmbPaymentID
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbCusNationID As New CL.CL_cmbNationList
        With _cmbCusNationID
            .Combo = cmbCusNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _slkDevTruckID As New CL.CL_slkTruckList
        With _slkDevTruckID
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbOrgl As New CL.CL_cmbForgList
        With _cmbOrgl
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy)
        End With

        ' The iData, iApp and iClosed combos each load the system list rows that match their
        ' FilterID key.
        Dim _iData As New CL.AP_cmbSystemList
        With _iData
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
        Dim _iApp As New CL.AP_cmbSystemList
        With _iApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim _iClosed As New CL.AP_cmbSystemList
        With _iClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        ' Gives CalcSM the same transaction ID that the grid layout, the find filter and the
        ' document codes use.
        CalcSM.TransID = Me.MenuAllow.MenuID
    End Sub
    ''' <summary>
    ''' Binds each entry control to a column of List.ListBind with formatting enabled. A property
    ''' can carry only one binding, so a second call on the same controls would throw.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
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
        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        cmbVatAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))

        txtInvoice.DataBindings.Add(New Binding("Text", List.ListBind, "Invoice", True))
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
    ''' <summary>
    ''' Loads List with the find bar's where clause, then points the grid and the action bar at the
    ''' refreshed ListBind so both follow one current row.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        Me.List.ListLoad(where)
        dgcList.DataSource = Me.List.ListBind
        JS_ActionBar1.DataSource = Me.List.ListBind
    End Sub
    ''' <summary>
    ''' Copies the save state, transaction ID, row ID, branch and document date from the bound
    ''' controls into the action bar before ActionBarGet, so those controls must already show the
    ''' current row.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = Me.iStatus
            .Info.Trans.TransID = Me.MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime

            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Builds a document code from the date, iData, branch and object now in the controls, so those
    ''' must be filled first. With True, GetNextID fills txtDocumentID and ListWrite pushes it into
    ''' List; with False, GetFixedID runs and the code object is handed to List.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim _Code As New AD_clsTransCode
        With _Code
            .TransID = Me.MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .ObjectID = slkObjectID.Text
            .BankAcnoID = ""

            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = _Code.NextID
                Me.List.ListWrite()
            Else
                .GetFixedID()
                Me.List.Code = _Code
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when the document may be saved. Step 1 checks only the four header fields; any
    ''' other step also runs the full checks. The checks are joined with Or rather than OrElse, so
    ''' every check runs and all invalid controls are flagged at once.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        ' Clears error marks left by an earlier attempt; ListWrite then copies the control values
        ' into List before any check reads List.
        JS_Common.JS_ErrorPro.Clear()
        Me.List.ListWrite()
        Me.List.iSave = Me.iStatus

        Dim IsValid As Boolean = False
        If JS_Funs.JS_ErrorValidate(slkObjectID) _
        Or JS_Funs.JS_ErrorValidate(cmbOrglID) _
        Or JS_Funs.JS_ErrorValidate(cmbBranchID) _
        Or JS_Funs.JS_ErrorValidate(cmbiData) Then
            GoTo Goto_Error
        End If

        If _Step = 1 Then
            GoTo Goto_
        End If

        ' Moving focus away from the active editor lets its pending value commit; EndCurrentEdit
        ' then pushes pending header and item edits into their tables.
        txtMemo2.Focus()
        Me.BindingContext(Me.List.ListData).EndCurrentEdit()
        Me.BindingContext(Me.List.ItemData).EndCurrentEdit()

        If JS_Funs.JS_ErrorValidate(txtMemo1) _
        Or JS_Funs.JS_ErrorValidate(slkDebtObjID) _
        Or JS_Funs.JS_ErrorValidate(cmbPaymentID) _
        Or JS_Funs.JS_ErrorValidate(slkStaffID) _
        Or JS_Funs.JS_ErrorValidate(cmbDebtAcctID) _
        Or JS_Funs.JS_ErrorValidate(cmbVatAcctID) Then
            GoTo Goto_Error
        End If

        ' Rejects document dates more than 7 days after today. 8 days ahead gives 8 and fails, 7
        ' days ahead passes, and past dates give negative values and pass.
        If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
            JS_Common.JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo Goto_Error
        End If

        If Not AP.AP_Shared.SetupSM.IsMonSVI Then
            ' Unless IsMonSVI is set, both dates must fall in the same calendar month. DateDiff by
            ' month counts month boundaries, so the last day of one month against the first day of
            ' the next gives 1 and fails.
            If DateDiff(DateInterval.Month, cldDocumentDate.DateTime, cldInvDate.DateTime) <> 0 Then
                JS_Common.JS_ErrorPro.SetError(cldInvDate, "Ngày chứng từ và Ngày hóa đơn phải cùng tháng.")
                GoTo Goto_Error
            End If
        End If

        ' A project becomes required only when the chosen debt account's IsProj column is 1.
        If cmbDebtAcctID.GetColumnValue("IsProj", 0) = 1 Then
            If JS_Funs.JS_ErrorValidate(slkProjID) Then
                GoTo Goto_Error
            End If
        End If

        ' InvCheck2 returning True counts as a failure, using the invoice series, number and
        ' current iStatus.
        If AP.AP_Shared.SetupSM.InvCheck2(txtInvSeri.Text, txtInvNo.Text, Me.iStatus) Then
            GoTo Goto_Error
        End If

        If Not IsCheckItem() Then
            GoTo Goto_Error
        End If

        ' For auto-numbered transactions with iStatus 2, the fixed code from SetAutoID(False) is
        ' used. Otherwise the typed document ID is required and must not already exist in List.
        If (Me.List.Trans.IsAuto) AndAlso (Me.iStatus = 2) Then
            SetAutoID(False)
        Else
            If JS_Funs.JS_ErrorValidate(txtDocumentID) Then
                GoTo Goto_Error
            End If

            If Me.List.ListExists Then
                JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo Goto_Error
            End If
        End If

        ' An empty invoice remark is filled from the first item's ItemName1 and written back into
        ' List; a document with no items keeps it empty.
        If (txtInvRemark.Text.Equals("")) And (Me.List.ItemData.Rows.Count > 0) Then
            txtInvRemark.Text = Me.List.ItemData.Rows(0).Item("ItemName1")
            Me.List.ListWrite()
        End If

' A successful run falls through here to set IsValid; each GoTo Goto_Error skips this label, so
' the ErrorSave alert shows and False is returned.
Goto_:
        IsValid = True
Goto_Error:
        If Not IsValid Then Func.AP_ShowAlertPanel("ErrorSave")
        Return IsValid
    End Function
    ''' <summary>
    ''' The invoiced flag is read only when iStatus is above 2; at 2 or below the row counts as not
    ''' invoiced. The invoice page is disabled only when the row is invoiced and JS_SetupAP.iInvVatE
    ''' is 1. The item grid and the tool and inherit groups follow the flag both ways.
    ''' </summary>
    Private Sub LockInvoiced()
        Dim IsInvoiced As Boolean = False

        If Me.iStatus > 2 Then
            Dim drList As DataRow = Me.List.ListPosition
            If drList("iInvoiced") = 1 Then IsInvoiced = True
        End If

        If (IsInvoiced) AndAlso (JS_Common.JS_SetupAP.iInvVatE = 1) Then
            pageInv.PageEnabled = False
        Else
            pageInv.PageEnabled = True
        End If

        dgcItem.Enabled = Not IsInvoiced
        grbTool.Enabled = Not IsInvoiced
        grbInherits.Enabled = Not IsInvoiced

        ' These header controls are only disabled here; this method never enables them again when
        ' the row is not invoiced.
        If IsInvoiced Then
            slkObjectID.Enabled = False
            slkDebtObjID.Enabled = False
            cmbOrglID.Enabled = False
            nudOrglRate.Enabled = False
            btnRate.Enabled = False
            cmbiData.Enabled = False
        End If
    End Sub

#End Region
End Class
