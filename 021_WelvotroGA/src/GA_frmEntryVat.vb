''' <summary>
''' Lets the user choose two VAT accounts from filtered combo lists, and on print copies both
''' choices into the public properties and sets the OK dialog result.
''' </summary>
Public Class GA_frmEntryVat
    Public Property VatAcctID1 As String
    Public Property VatAcctID2 As String

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' If validation fails, the properties stay unchanged and no dialog result is set.
        If BefSave() = False Then Return
        VatAcctID1 = cmbVatAcctID1.Text
        VatAcctID2 = cmbVatAcctID2.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With New CL.CL_cmbAccountList
            .Combo = cmbVatAcctID1
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=4) AND (AccountID LIKE '1%'))"
            .DataLoad()
        End With

        With New CL.CL_cmbAccountList
            .Combo = cmbVatAcctID2
            ' This list differs from the first only in the account-number prefix, '3' instead of
            ' '1'.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=4) AND (AccountID LIKE '3%'))"
            .DataLoad()
        End With
    End Sub

    Private Function BefSave() As Boolean
        Dim b1 = Libs.JS_Funs.JS_ErrorValidate(cmbVatAcctID1, "")
        Dim b2 = Libs.JS_Funs.JS_ErrorValidate(cmbVatAcctID2, "")
        ' A True result counts as an error. `Or` does not short-circuit, so both combos are always
        ' validated.
        If b1 Or b2 Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
