''' <summary>
''' The rules of MM's and OM's vouchers (AP_clsFramework, keyed on MenuAllow.MenuID), opened from
''' their Setup button: the same screens as PM's and IM's. IsChanged tells the voucher to reload.
''' MO: orders (as PM_frmFrameworkPO); MR: requisitions (as PM_frmFrameworkPR); MF, ME: stock
''' vouchers of products and materials (IM_frmFramework).
''' </summary>
Public Class MM_frmFrameworkMO : Inherits PM.PM_frmFrameworkPO
End Class
Public Class MM_frmFrameworkMR : Inherits PM.PM_frmFrameworkPR
End Class
Public Class MM_frmFrameworkMF : Inherits IM.IM_frmFramework
End Class
Public Class MM_frmFrameworkME : Inherits IM.IM_frmFramework
End Class
