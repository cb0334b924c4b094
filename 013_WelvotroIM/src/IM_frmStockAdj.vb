''' <summary>
''' Stock adjustment (menu IMZA): the adjust-stock screen IM_frmStockAzb under this menu's name, so
''' that it opens as a window of its own beside IMZB.
''' </summary>
Public Class IM_frmStockAdj
    Inherits IM_frmStockAzb

    Public Sub New()
        MyBase.New()
        Name = "IM_frmStockAdj"
    End Sub
End Class
