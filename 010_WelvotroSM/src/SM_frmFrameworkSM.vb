''' <summary>
''' Settings of the master contracts (SM): the same transaction settings as the quotes' screen.
''' </summary>
Public Class SM_frmFrameworkSM
    Inherits SM_frmFrameworkSQ
End Class
