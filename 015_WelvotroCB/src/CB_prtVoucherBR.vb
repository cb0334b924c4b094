''' <summary>
''' Print dialog of a bank receipt (BR): CB_prtVoucherCR's dialog with the bank receipt as the voucher's own form.
''' </summary>
Public Class CB_prtVoucherBR : Inherits CB_prtVoucherCR
    Public Sub New()
        Name = "CB_prtVoucherBR"
        With JS_RadioGroup1.Properties.Items(0)
            .Value = "BR" : .Description = "Giấy báo có"
        End With
        JS_RadioGroup1.EditValue = "BR"
    End Sub
End Class
