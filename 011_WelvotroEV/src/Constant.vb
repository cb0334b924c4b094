''' <summary>
''' Codes shared by the electronic-invoice classes.
''' </summary>
Public Class Constant
    ''' <summary>
    ''' What EV_clsInvoicePub.InvView prints: the invoice before issuing, the issued e-invoice, or
    ''' the paper copy converted from an issued e-invoice.
    ''' </summary>
    Public Enum eInvType As Byte
        Draft = 1
        Signed = 2
        ConvertConfirm = 3
    End Enum
End Class
