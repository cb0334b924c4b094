''' <summary>
''' The rules of SM's order voucher (AP_clsFramework, keyed on MenuAllow.MenuID), opened from its Setup button: PM_frmFrameworkPO's
''' screen under its own name. IsChanged tells the voucher to reload.
''' </summary>
Public Class SM_frmFrameworkSO : Inherits PM.PM_frmFrameworkPO
    Public Sub New()
        Name = "SM_frmFrameworkSO"
    End Sub
End Class
