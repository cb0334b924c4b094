' Loads lookup data for the quote form's search editors, builds the list grid and find bar, binds
' the header controls to the quote list and checks a quote before it is saved. DataFind fills List
' with a filter and hands its ListBind to the grid and the action bar. DataBind binds the header
' controls to that same ListBind, so moving in the grid moves the bound fields. The DataLoad
' routines reload whenever their editor raises AftRefresh. BefSave runs its checks in stages
' chosen by iStep and uses ListErrors for the date and selling-ban checks.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Partial Public Class SM_frmQuote
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' List holds the quote rows used by the grid, the action bar and the bound controls. ComboLoad
    ''' points CalcSM and Frw at the current menu, and ListErrors reads Frw.cFarDueDebt.
    ''' </summary>
    Private WithEvents List As New SM_clsQuote
    Private WithEvents CalcSM As New SM_Calc
    Private WithEvents Frw As New AP.AP_clsFramework

    ''' <summary>
    ''' Fills three object pickers from the shared JS_dtObject table: customers for the header,
    ''' employees for the staff field, and every non-department object for the ReceiverID grid
    ''' column. Row.Field(Of Boolean) needs the flag columns to hold non-null values.
    ''' </summary>
    Private Sub Object_DataLoad()
        '------------------------ Load Object
        Dim Customer As New CL.CL_slkObjectList()
        Dim Personal As New CL.CL_slkObjectList()
        Dim Search As New CL.CL_slkObjectList()

        ' TryCast gives Nothing when the column editor is not a JS_SearchX.
        Dim iCus As Libs.JS_SearchX = TryCast(dgvCom.Columns("ReceiverID").ColumnEdit, Libs.JS_SearchX)

        Customer.Search = slkObjectID
        Customer.DataSet(
            JS_Data.JS_Linq2Table(
                JS_dtObject.AsEnumerable() _
                    .Where(Function(row) row.Field(Of Boolean)("IsCustomer")) _
                    .Select(Function(row) row),
                JS_dtObject)
                )

        Personal.Search = slkStaffID
        Personal.DataSet(
            JS_Data.JS_Linq2Table(
                JS_dtObject.AsEnumerable() _
                    .Where(Function(row) row.Field(Of Boolean)("IsEmployee")) _
                    .Select(Function(row) row),
                JS_dtObject)
                )

        Search.SearchX = iCus
        Search.DataSet(
            JS_Data.JS_Linq2Table(
                JS_dtObject.AsEnumerable() _
                    .Where(Function(row) row.Field(Of Boolean)("IsDepartment") = False) _
                    .Select(Function(row) row),
                JS_dtObject)
            )

        ' Handlers are added only while IsShowed is False. Calls made once IsShowed is True, such
        ' as refreshes, reload the data without attaching handlers again.
        If (IsShowed = True) Then Exit Sub

        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad
        AddHandler iCus.AftRefresh, AddressOf Object_DataLoad

    End Sub

    ''' <summary>
    ''' Items, colors, sizes and Abc follow the same pattern. Each editor gets its own
    ''' DataTable.Copy of the cached table, so filtering or changing one editor's data leaves the
    ''' shared table and the other editors untouched.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim iItem As Libs.JS_SearchX = TryCast(dgbItem.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)
        Dim SlkItem As New CL.CL_slkItemList
        SlkItem.SearchX = iItem
        SlkItem.DataSet(JS_dtItem.Copy())
        If (IsShowed = True) Then Exit Sub
        AddHandler iItem.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        Dim iColor As Libs.JS_SearchX = TryCast(dgbItem.Columns("ColorID").ColumnEdit, Libs.JS_SearchX)
        Dim SlkColor As New CL.CL_slkItemColor
        SlkColor.SearchX = iColor
        SlkColor.DataSet(JS_dtColor.Copy())
        If (IsShowed = True) Then Exit Sub
        AddHandler iColor.AftRefresh, AddressOf Color_DataLoad
    End Sub

    Private Sub Size_DataLoad()
        Dim iSize As Libs.JS_SearchX = TryCast(dgbItem.Columns("SizeID").ColumnEdit, Libs.JS_SearchX)
        Dim SlkSize As New CL.CL_slkItemSize
        SlkSize.SearchX = iSize
        SlkSize.DataSet(JS_dtSize.Copy())
        If (IsShowed = True) Then Exit Sub
        AddHandler iSize.AftRefresh, AddressOf Size_DataLoad
    End Sub

    Private Sub Abc_DataLoad()
        Dim iAbc As Libs.JS_SearchX = TryCast(dgbItem.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
        Dim SlkAbc As New CL.CL_slkItemAbc
        SlkAbc.SearchX = iAbc
        SlkAbc.DataSet(JS_dtAbc.Copy())
        If (IsShowed = True) Then Exit Sub
        AddHandler iAbc.AftRefresh, AddressOf Abc_DataLoad
    End Sub

    ''' <summary>
    ''' Layout is stored per MenuID. When the SM defaults allow quantities only, the two amount
    ''' columns are hidden so that users see quantities alone.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .IsCustomSelection = True
            If AP.AP_Shared.DefaultSM.IsOnlyQty _
            Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With

    End Sub

    ''' <summary>
    ''' Picks the default filter from List.Trans.iLoad. 1 gives QuoteDate = current date, 2 gives
    ''' PeriodID Like the current period, and any other value gives iClosed = 0, meaning open
    ''' quotes. For example, iLoad 5 lists only rows whose iClosed is 0. The find bar then loads the
    ''' saved finds for this menu and runs the search at once.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim FindActive As New Libs.JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With FindActive
                    .DataField = "QuoteDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With FindActive
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With FindActive
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1

            .FindDefaultAdd(FindActive)
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Opens the form on one entry passed through MenuAllow.EntryID. It does nothing when no entry
    ''' is given or when iStatus is above 1. FindDefaultClear swaps out the default filter set by
    ''' FindBarLoad, so the search matches only that QuoteID.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim FindActive As New Libs.JS_Find()

        With FindActive
            .DataField = "QuoteID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(FindActive)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing the entry stops a later call from running the same drill-down again.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Both TransIDs are set before Frw.DataLoad, so the framework loads the settings for this
    ''' menu. The branch and payment lists leave out locked rows.
    ''' </summary>
    Private Sub ComboLoad()
        CalcSM.TransID = MenuAllow.MenuID
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        Dim Branch As New CL.AD_cmbBranchList()
        With Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbPayment As New CL.CL_cmbPaymentList()
        With cmbPayment
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbOrgl As New CL.CL_cmbForgList()
        With cmbOrgl
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy())
        End With

        Dim iApp As New CL.AP_cmbSystemList()
        With iApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim iClosed As New CL.AP_cmbSystemList()
        With iClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' Every control binds to List.ListBind with formatting enabled. The row the binding source is
    ''' positioned on is the one these fields show and edit.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtQuoteID.DataBindings.Add(New Binding("Text", List.ListBind, "QuoteID", True))
        cldQuoteDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "QuoteDate", True))
        cldExpDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "ExpDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        cmbPaymentID.DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        prgSQ.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProgrSQ", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevMobile.DataBindings.Add(New Binding("Text", List.ListBind, "DevMobile", True))
        txtSNSigner.DataBindings.Add(New Binding("Text", List.ListBind, "SNSigner", True))
        txtDevAddrID.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddrID", True))
    End Sub

    ''' <summary>
    ''' Reloads List with the given filter. The grid and the action bar share List.ListBind with the
    ''' bound controls, so all three follow one current row.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind

        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Moves to the document page and gives the action bar the current save status, menu, row id,
    ''' branch and quote date. ActionBarGet then works from these values.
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
            .Info.DocumentDate = cldQuoteDate.DateTime
            .ActionBarGet()
        End With
    End Sub

    ''' <summary>
    ''' With IsGetID True, asks for the next number, puts it in txtQuoteID and calls List.ListWrite.
    ''' With False, gets a fixed ID and passes the whole code object to List instead; BefSave uses
    ''' this path for auto-numbered quotes when iStatus is 2.
    ''' </summary>
    Private Sub SetAutoID(ByVal IsGetID As Boolean)
        Dim Code As New AP.AD_clsTransCode()
        With Code
            .TransID = MenuAllow.MenuID
            .EntryDate = cldQuoteDate.Text
            .DataID = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkObjectID.Text
            If IsGetID = True Then
                .GetNextID()
                txtQuoteID.Text = Code.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = Code
            End If
        End With
    End Sub

    ''' <summary>
    ''' All four buttons start disabled, and each status turns some of them back on. Status 1
    ''' enables all four only when the current row's iClosed is 0 and the branch's IsEdit value is
    ''' true. Status 2 enables AutoID and Addr, status 3 enables Addr only, and any other status
    ''' leaves all four off.
    ''' </summary>
    Private Sub ControlLock()
        Dim Ord As DataRow = List.ListPosition()
        btnAutoID.Enabled = False
        btnObjSign.Enabled = False
        btnAddr.Enabled = False
        btnContent.Enabled = False

        Select Case iStatus
            Case 1
                btnAutoID.Enabled = (Ord("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0))
                btnObjSign.Enabled = btnAutoID.Enabled
                btnAddr.Enabled = btnAutoID.Enabled
                btnContent.Enabled = btnAutoID.Enabled
            Case 2
                btnAutoID.Enabled = True
                btnAddr.Enabled = True
            Case 3
                btnAddr.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the checks for the requested stage pass. Step 1 checks object, Orgl and
    ''' branch only. Step 2 adds memo, staff, quote date, payment, ListErrors, items and
    ''' commissions. Any other step also checks the quote ID. Every failure shows the ErrorSave
    ''' alert.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        Dim IsValid As Boolean = False

        ' Or instead of OrElse runs all three validators, so every empty field is marked at the
        ' same time.
        If JS_ErrorValidate(slkObjectID, "") Or JS_ErrorValidate(cmbOrglID, "") Or JS_ErrorValidate(cmbBranchID, "") Then GoTo ExitFailed
        If iStep = 1 Then GoTo Exittion

        txtMemo2.Focus()
        If JS_ErrorValidate(txtMemo1, "") Or JS_ErrorValidate(slkStaffID, "") Then GoTo ExitFailed
        ' A quote date up to 3 days ahead is accepted. For example, today plus 3 gives DateDiff 3
        ' and passes, while today plus 4 gives 4 and fails.
        If DateDiff(DateInterval.Day, Today, cldQuoteDate.DateTime) > 3 Then
            JS_ErrorPro.SetError(cldQuoteDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
            GoTo ExitFailed
        End If

        ' Payment is required unless the setup CZID equals "PMP".
        If Not AP.AP_Shared.SetupAD.CZID.Equals("PMP") _
        AndAlso JS_ErrorValidate(cmbPaymentID, "") Then GoTo ExitFailed
        If ListErrors() Then GoTo ExitFailed

        '---------------- Check Items, Commisions
        If IsCheckItem() = False Then GoTo ExitFailed
        If IsCheckCom() = False Then GoTo ExitFailed
        If iStep = 2 Then GoTo Exittion

        '---------------- Check QuoteID
        If List.Trans.IsAuto = True AndAlso iStatus = 2 Then
            SetAutoID(False)
        ElseIf JS_ErrorValidate(txtQuoteID, "") = True Then
            GoTo ExitFailed
        ElseIf List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtQuoteID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtQuoteID, "Số chứng từ bị trùng.")
            GoTo ExitFailed
        End If

' Exittion sets IsValid and then falls through into ExitFailed. The alert there fires only when
' IsValid is still False.
Exittion:
        IsValid = True

ExitFailed:
        If IsValid = False Then AP.Func.AP_ShowAlertPanel("ErrorSave")
        Return IsValid
    End Function

    ''' <summary>
    ''' Returns True to block the save. An expiry date before the quote date blocks it with a
    ''' message on the action bar. For example, quote date the 10th and expiry the 9th gives
    ''' DateDiff -1.
    ''' </summary>
    Private Function ListErrors() As Boolean
        If DateDiff(DateInterval.Day, cldQuoteDate.EditValue, cldExpDate.EditValue) < 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Ngày hết hạn phải >= Ngày báo giá."
                .Msg2 = "Must be: The quotation date <= Due date"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return True
        End If

        '----------------------------------------------
        If Frw.cFarDueDebt = 0 Then Return False
        Dim API As DataRow = SM_Mod.IsDenySelling(slkObjectID.Text)

        ' A customer on the ban list blocks the save. With cFarDueDebt 1, it blocks without
        ' asking. With 2 or more, the user is asked first.
        If Not API Is Nothing Then
            If Frw.cFarDueDebt >= 2 Then
                With JS_Common.JS_Msg
                    .Msg1 = "Mã khách hàng này đang bị cấm bán."
                    .Msg1 &= vbNewLine
                    .Msg1 &= "Nếu nhấn Bỏ qua, anh chị vẫn sẽ lưu được Phiếu báo giá"
                    .Msg1 &= vbNewLine
                    .Msg1 &= "Click [Đồng ý] để kiểm tra lại (không lưu)."
                    .Msg1 &= vbNewLine
                    .Msg1 &= "Click [bỏ qua] để bỏ qua lỗi và tiếp tục (lưu)."
                End With
                ' Yes goes on to mark the field and block the save. No returns False, so the quote
                ' is saved despite the ban.
                If JS_MsgBox(JS_Common.JS_Msg.Msg, MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Button1) = DialogResult.Yes _
                Then Else Return False
            End If

            JS_ErrorPro.SetError(slkObjectID, "Mã khách hàng này đang bị cấm bán.")
            Return True
        End If
        Return False
    End Function
End Class
