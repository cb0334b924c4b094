''' <summary>
''' Điều chuyển nguyên liệu giữa lệnh (menu MM): the screen that OM.OM_frmMoveM holds; it keys its documents, finds and procedures on
''' MenuAllow.MenuID, over the module's MM_cls classes.
''' </summary>
Public Class MM_frmMoveM
    Inherits OM.OM_frmMoveM
End Class
