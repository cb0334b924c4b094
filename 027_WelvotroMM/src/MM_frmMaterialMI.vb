''' <summary>
''' Nhập lại nguyên liệu thừa (menu MI): the screen that OM.OM_frmMaterialOI holds; it keys its documents, finds and procedures on
''' MenuAllow.MenuID, over the module's MM_cls classes.
''' </summary>
Public Class MM_frmMaterialMI
    Inherits OM.OM_frmMaterialOI
End Class
