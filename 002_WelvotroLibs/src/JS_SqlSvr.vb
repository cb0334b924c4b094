Public Class JS_SqlSvr
    Inherits Welvotro.SVR.SqlSvr
    ''' <summary>
    ''' Adds nothing to Welvotro.SVR.SqlSvr.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
