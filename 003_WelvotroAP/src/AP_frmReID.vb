' Renumbers one voucher. The caller fills the public properties before showing the form, and Load
' puts the old number into both boxes. Save copies the typed number into EntryID2, then BefSave
' checks it, including a duplicate lookup by TransID and EntryID2. RunSP writes the change, and on
' success the form's DialogResult is set to OK. The ID button fills the new box from
' AD_clsTransCode's next number.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class AP_frmReID
    Inherits Libs.JS_Form
    Property TransID As String = ""
    Property TransName As String
    Property MRowID As String
    Property BranchID As String
    Property ObjectID As String
    Property BankAcnoID As String
    Property DataID As Byte
    Property EntryDate As Date
    Property EntryID1 As String
    Property EntryID2 As String
    Property IsParent As Boolean
    Property IsAuto As Boolean
    ''' <summary>The longest new number the voucher's own box takes (as on CL_frmReID).</summary>
    Property MaxLen As Integer
        Get
            Return txtEntryID2.Properties.MaxLength
        End Get
        Set(value As Integer)
            txtEntryID2.Properties.MaxLength = value
        End Set
    End Property

    Private Function BefSave() As Boolean
        ' A True result from JS_ErrorValidate on the new number stops the save before any other
        ' check.
        If JS_ErrorValidate(txtEntryID2, "") Then Return False
        If txtEntryID1.Text.Equals(txtEntryID2.Text) Then
            JS_ErrorPro.SetError(txtEntryID2, "Mã số mới phải khác (<>) Mã số cũ.")
            Return False
        End If
        ' Manually numbered vouchers skip the length rules, so only the inequality and duplicate
        ' checks apply to them.
        If Not IsAuto Then
        Else
            ' The length rules apply only when the first custom header button of grbCL is
            ' unchecked. For example, a 6-character old number needs a 6-character new one, and
            ' the AP_GetFixedID parts of both must also match in length.
            If Not grbCL.CustomHeaderButtons(0).IsChecked Then
                If txtEntryID2.Text.ToString.Length <> EntryID1.Length Then
                    JS_ErrorPro.SetError(txtEntryID2, $"Độ dài số chứng từ mới phải = {EntryID1.Length} ký tự.")
                    Return False
                Else
                    Dim strEntryID1 = Func.AP_GetFixedID(txtEntryID1.Text)
                    Dim strEntryID2 = Func.AP_GetFixedID(txtEntryID2.Text)
                    If strEntryID1.Length <> strEntryID2.Length Then
                        JS_ErrorPro.SetError(txtEntryID2, "Số chứng từ mới không đúng quy tắt cấp số chứng từ.")
                        Return False
                    End If
                End If

            End If

        End If

        ' CheckDup reads the EntryID2 property rather than the text box, so it relies on ClickSave
        ' copying the text into EntryID2 first.
        If CheckDup() Then
            JS_ErrorPro.SetError(txtEntryID2, "Số chứng từ này đã tồn tại. Anh/Chị vui lòng kiểm tra lại")
            JS_ErrorPro.SetIconAlignment(txtEntryID2, ErrorIconAlignment.MiddleLeft)
            txtEntryID2.Focus()
            Return False
        End If
        Return True

    End Function

    Private Function SetAutoID() As String
        Dim mTransCode As AD_clsTransCode = New AD_clsTransCode

        With mTransCode
            .TransID = TransID
            .EntryDate = EntryDate
            .DataID = DataID
            .BranchID = BranchID
            .BankAcnoID = BankAcnoID
            .ObjectID = ObjectID
            ' Custom carries "1" for a parent voucher and "0" otherwise.
            .Custom = IIf(IsParent, "1", "0")
            .GetNextID()
        End With

        Return mTransCode.NextID
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iStatus = 3
        grbCL.Text = "Nghiệp vụ: " + TransName

        txtEntryID1.Text = EntryID1
        txtEntryID2.Text = EntryID1
        ' For auto-numbered vouchers the new box is capped at the old number's length; otherwise
        ' the cap is 15 characters.
        txtEntryID2.Properties.MaxLength = IIf(IsAuto, EntryID1.Length, 15)

        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True

        txtEntryID2.Focus()
    End Sub


    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = True
        ' This copy must come before BefSave, because CheckDup and RunSP both use EntryID2.
        EntryID2 = txtEntryID2.Text
        txtEntryID1.Focus()

        JS_ErrorPro.Clear()
        If Not BefSave() Then Return
        If RunSP() Then DialogResult = DialogResult.OK
    End Sub

    Private Function CheckDup() As Boolean
        Dim tblTest As DataTable = New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntryID_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@EntryID2", EntryID2)
            tblTest = .ReturnDataTable
        End With
        ' Any returned row counts as a duplicate.
        If tblTest.Rows.Count > 0 Then Return True
        Return False
    End Function

    Private Function RunSP() As Boolean

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntryID_Set"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            ' The row is identified by TransID and MRowID, with both the old and new numbers
            ' passed.
            .SqlParaAdd("@EntryID1", EntryID1)
            .SqlParaAdd("@EntryID2", EntryID2)
            .SqlParaAdd("@UserID", JS_LoginID)
            ' The result of ExecNonTrans decides whether ClickSave sets DialogResult to OK.
            Return .ExecNonTrans
        End With

    End Function

    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        ' This replaces whatever was typed, and the number is still checked by BefSave on save.
        txtEntryID2.Text = SetAutoID()
    End Sub

End Class
