''' <summary>
''' Xuất nguyên liệu sản xuất (menu ME): the screen that OM.OM_frmMaterialOE holds; it keys its documents, finds and procedures on
''' MenuAllow.MenuID, over the module's MM_cls classes.
''' </summary>
Public Class MM_frmMaterialME
    Inherits OM.OM_frmMaterialOE
End Class
