Option Compare Text
Imports Welvotro.Libs

''' <summary>
''' Collects the money of a delivery at once: a cash (CR) or bank (BR) receipt, chosen by
''' MenuAllow.MenuID, for the delivery's debtor and amount. The receipt is written by
''' SM_spDeliveryCR_Save and linked to the delivery by SIMRowID.
''' </summary>
Public Class SM_frmDeliveryCR
    Public Property SIMRowID As String = ""
    Public Property BranchID As String = ""
    Public Property iData As Byte = 1
    Public Property SIID As String = ""
    Public Property SIDate As Date = Today
    Public Property ObjectID As String = ""
    Public Property ObjectName As String = ""
    Public Property PayerID As String = ""
    Public Property Memo1 As String = ""
    Public Property BaseAmt As Decimal

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = If(MenuAllow.MenuID.Equals("BR"), "Thu tiền qua ngân hàng", "Thu tiền mặt") & ": " & SIID
        txtObjectName.Text = ObjectID & " - " & ObjectName
        cldDocumentDate.DateTime = SIDate
        nudBaseAmt.Value = BaseAmt
        txtMemo1.Text = If(Memo1.Equals(""), "Thu tiền phiếu bán hàng " & SIID, Memo1)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        JS_Common.JS_ErrorPro.Clear()
        If nudBaseAmt.Value <= 0 Then
            JS_Common.JS_ErrorPro.SetError(nudBaseAmt, "Số tiền phải lớn hơn 0.")
            Exit Sub
        End If
        If JS_Funs.JS_ErrorValidate(txtMemo1, "") Then Exit Sub

        Dim data As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spDeliveryCR_Save"
            .SqlParaClear()
            .SqlParaAdd("@TransID", MenuAllow.MenuID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@SIMRowID", SIMRowID)
            .SqlParaAdd("@DocumentDate", cldDocumentDate.DateTime)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@PayerID", PayerID)
            .SqlParaAdd("@Memo1", txtMemo1.Text)
            .SqlParaAdd("@BaseAmt", nudBaseAmt.Value)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            data = .ReturnDataTable
        End With
        ' No row back means the receipt was not written; the dialog stays open.
        If data Is Nothing OrElse data.Rows.Count = 0 Then Exit Sub
        If Not CBool(data.Rows(0)("IsReturn")) Then Exit Sub
        AP.Func.AP_ShowAlertPanel("Đã lập phiếu thu " & CStr(data.Rows(0)("DocumentID")))
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
