''' <summary>
''' Empty DevExpress user control that adds no members to its base.
''' </summary>
Public Class AD_ucSales
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
