''' <summary>
''' The sales-order lines that OM's outsourcing order takes (its btnCSO): MM_frmOrderGSO, the screen
''' MM's own order opens from the same button, with the caller's menu (TransID2) for the sales-order
''' list. IsWrap is the order's packing kind as the caller hands it.
''' </summary>
Public Class MM_frmOrderCSO
    Inherits MM_frmOrderGSO

    Public Property TransID2 As String
        Get
            Return MenuAllow.MenuID
        End Get
        Set(value As String)
            MenuAllow.MenuID = value
        End Set
    End Property
    Public Property IsWrap As Boolean
End Class

''' <summary>
''' The sales-order lines that OM's requisition takes (its btnCSO): MM_frmRequireGSO with the
''' caller's menu (TransID2) for the sales-order list.
''' </summary>
Public Class MM_frmRequireCSO
    Inherits MM_frmRequireGSO

    Public Property TransID2 As String
        Get
            Return MenuAllow.MenuID
        End Get
        Set(value As String)
            MenuAllow.MenuID = value
        End Set
    End Property
End Class
