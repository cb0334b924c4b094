' Records a cash or bank payment voucher for a document the caller describes: the caller sets the
' public properties, and Me_Load copies them into the controls and limits the amount to BaseAmt.
' Saving runs through the action bar. ClickSaveBef configures the bar, and ClickSave copies the
' controls into List and validates with BefSave. After a successful CPSave, ClickSave starts the
' background worker that posts the entry and then prints the voucher or closes. List and the
' action bar's Trans settings are shared by loading, validation, numbering and saving.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Public Class PM_frmReceiveCP

#Region "Properties"
    Public Property PIMRowID As String
    Public Property BranchID As String

    Public Property iData As Byte
    Public Property PIID As String
    Public Property PIDate As Date
    Public Property ObjectID As String
    Public Property ObjectName As String
    Public Property PayerID As String
    Public Property Memo1 As String
    Public Property BaseAmt As Decimal

    ''' <summary>
    ''' Posts the saved voucher to the books in CallPost.
    ''' </summary>
    Private Property Dev As New GA_clsEntryDev

    ''' <summary>
    ''' Holds the voucher fields, the transaction settings and the generated code from load through
    ''' validation and save.
    ''' </summary>
    Private Property List As New PM_clsReceiveCP

    Private Sub ComboLoad()
        Dim comboObject As New CL_slkObjectList
        With comboObject
            .Search = slkPayerID
            .DataSet(JS_Common.JS_dtObject.Copy)
        End With

        Dim comboCash As New CL_cmbCashList
        With comboCash
            .Combo = cmbCashAcctID
            .TransID = MenuAllow.MenuID
            .IsAllow = True
            ' The menu picks the account range: menu "CP" lists unlocked accounts starting with
            ' 111, and any other menu lists those starting with 112.
            .Where = "(IsLocked=0) AND (OrglID='VND')"
            If MenuAllow.MenuID = "CP" Then
                .Where &= " AND (AccountID LIKE '111%')"
            Else
                .Where &= " AND (AccountID LIKE '112%')"
            End If
            .DataGet()
        End With
        Dim comboPRType As New CL_cmbPRTypeList
        With comboPRType
            .Combo = cmbPRTypeID
            ' Only unlocked types whose iPRType is greater than 1 are offered.
            .Where = " WHERE (IsLocked=0) AND (iPRType>1)"
            .DataLoad()
        End With


    End Sub
    ''' <summary>
    ''' With iStep 1, only the four required controls are checked, as the auto-ID button needs. Any
    ''' other step also checks the cash balance and the document number. Or rather than OrElse
    ''' validates every control, so each invalid one gets its error mark.
    ''' </summary>
    Private Function BefSave(iStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        Dim bErr As Boolean
        bErr = JS_Funs.JS_ErrorValidate(cmbCashAcctID)
        bErr = bErr Or JS_Funs.JS_ErrorValidate(cmbPRTypeID)
        bErr = bErr Or JS_Funs.JS_ErrorValidate(nudOrglAmt)
        bErr = bErr Or JS_Funs.JS_ErrorValidate(txtMemo1)

        If bErr Then Return False
        If iStep = 1 Then Return True

        txtMemo2.Focus()
        If Not IsInstatBal() Then Return False


        ' With automatic numbering, the fixed code is stored in List.Code. Otherwise the typed
        ' document ID is required and must not already exist.
        If List.Trans.IsAuto Then
            SetAutoID(False)
        Else

            If JS_Funs.JS_ErrorValidate(txtDocumentID) Then Return False
            If List.ListExists() Then
                JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Accounts whose setup reports IsCredit skip the check. Otherwise BalCheck compares the
    ''' entered amount with the account balance, and a shortfall shows a message on the action bar
    ''' and blocks the save.
    ''' </summary>
    Private Function IsInstatBal() As Boolean
        With AP_Shared.SetupCB
            .CashAcctID = cmbCashAcctID.Text
            .PositionGet()
        End With

        If AP_Shared.SetupCB.IsCredit Then Return True
        Dim instanBal As New CB_clsInstantBal
        With instanBal
            .BranchID = BranchID
            .iData = iData
            .MRowID = ""
            .CashAcctID = cmbCashAcctID.Text
        End With

        If Not instanBal.BalCheck(nudOrglAmt.Value) Then
            With JS_Common.JS_Msg
                .Msg1 = "Số dư tài khoản tiền không đủ để chi."
                .Msg2 = "The balance not enought"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' When isGetID is True, the next number is shown in txtDocumentID for the user. When it is
    ''' False, a fixed ID is fetched and the whole transCode goes to List for the save.
    ''' </summary>
    Private Sub SetAutoID(isGetID As Boolean)
        Dim transCode As New AD_clsTransCode
        With transCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .DataID = iData
            .BranchID = BranchID
            .BankAcnoID = ""
            .ObjectID = ObjectID
            If isGetID Then
                .GetNextID()
                txtDocumentID.Text = transCode.NextID
            Else
                .GetFixedID()
                List.Code = transCode
            End If
        End With
    End Sub

#End Region


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Loads this menu's transaction settings and shares them with List, so that BefSave and
        ' the document ID box see the same IsAuto flag.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        Call ComboLoad()

        txtBranchID.Text = BranchID
        cldDocumentDate.DateTime = PIDate
        txtObjectID.Text = ObjectID
        txtObjectName.Text = ObjectName
        nudOrglAmt.Value = BaseAmt
        ' Allows a partial payment: with BaseAmt 500, any amount from 0 to 500 is accepted, but
        ' 600 is not.
        nudOrglAmt.MinValue = 0
        nudOrglAmt.MaxValue = BaseAmt
        slkPayerID.EditValue = PayerID
        txtMemo1.Text = Memo1
        txtMemo2.Text = PIID
        chkIsPrintCP.Checked = True

        ' The document ID can be typed only when numbering is manual.
        txtDocumentID.Enabled = Not JS_ActionBar1.Info.Trans.IsAuto

        iStatus = 2
    End Sub

    Private Sub slkPayerID_EditValueChanged(sender As Object, e As EventArgs) Handles slkPayerID.EditValueChanged
        ' Fills the payer name from the selected row's ObjectName1 column.
        txtPayer.Text = slkPayerID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            With .Info
                .iSave = 2
                .Trans.TransID = MenuAllow.MenuID
                .MRowID = ""
                .BranchID = BranchID
                .DocumentDate = cldDocumentDate.DateTime
            End With

            .ActionBarGet()
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            .PIMRowID = PIMRowID
            .CashAcctID = cmbCashAcctID.Text
            .CPID = txtDocumentID.Text
            .CPDate = cldDocumentDate.DateTime
            .PRTypeID = cmbPRTypeID.Text
            .PayerID = slkPayerID.Text
            .Payer = txtPayer.Text
            .Memo1 = txtMemo1.Text
            .Memo2 = txtMemo2.Text
            .BaseAmt = nudOrglAmt.Value

            ' Full validation, covering the balance and the document number, runs after List is
            ' filled. If it fails, nothing is saved.
            If Not BefSave(0) Then Exit Sub
            If .CPSave Then
                ' Posting runs through the worker, so this handler goes straight on to print or
                ' close.
                bgrWorker.RunWorkerAsync()
                If chkIsPrintCP.Checked Then
                    Call PrintCP(.CPID)
                Else
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        CanClose = True
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' Only the required fields are checked before a number is fetched.
        If Not BefSave(1) Then Exit Sub
        Call SetAutoID(True)
    End Sub

    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        Call CallPost()
    End Sub

    ''' <summary>
    ''' The DoWork handler calls this on a worker thread, and InvokeRequired sends the whole call
    ''' back to the UI thread, so posting runs there. An exception from EntryPost is caught and
    ''' shown to the user; the saved voucher stays saved either way.
    ''' </summary>
    Private Sub CallPost()
        If InvokeRequired Then
            Dim x As New CallBack(Sub() CallPost())
            If x IsNot Nothing Then Invoke(x)
        Else
            JS_Funs.JS_WaitFormClose()
            Try
                Call Dev.EntryPost(BranchID, List.CPmRowID, List.CPDate)
            Catch ex As Exception
                MessageBox.Show("Ghi sổ chứng từ không thành công." & vbCrLf & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If
    End Sub

    Private Sub PrintCP(entryID As String)
        Dim para As New JS_ParaFR
        With para
            .ReportID = MenuAllow.MenuID
            .SessionID = JS_Funs.JS_NewID
            .EntryID = entryID
        End With
        ' The report is shown only if RunCP succeeds under the new session ID, and only then is
        ' the dialog closed with OK.
        If Not List.RunCP(para) Then Exit Sub
        FR.FR_MenuFR.ReportShow(para)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public Delegate Sub CallBack()

End Class
