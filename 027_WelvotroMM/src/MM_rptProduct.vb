''' <summary>
''' Báo cáo thành phẩm (menus MM41, MM42): the screen that OM.OM_rptProduct holds; it keys its documents, finds and procedures on
''' MenuAllow.MenuID, over the module's MM_cls classes.
''' </summary>
Public Class MM_rptProduct
    Inherits OM.OM_rptProduct
End Class
