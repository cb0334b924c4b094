''' <summary>
''' What a SqlSvr knows about the server it talks to and the session on it: whether failures are
''' shown to the user, who is logged in, the database name, and the licence and update facts that
''' the program reads.
''' </summary>
Public Class clsServer
    ''' <summary>True shows a failed call's message to the user; False leaves the caller to react to
    ''' the False or Nothing it gets back. Either way the failure is written to the log.</summary>
    Public Property IsShowEx As Boolean = True
    Public Property LoginID As String = ""
    ''' <summary>The program's short code, which picks the company shown in message boxes; empty
    ''' until the program sets it.</summary>
    Public Property AppCode As String = ""
    ''' <summary>The connection string used when CustomerID is "SQL".</summary>
    Public Property SQLServer2 As String = ""
    ''' <summary>The database of the current connection, filled when the connection is resolved.</summary>
    Public Property DataName As String = ""
    ''' <summary>Licensed number of users and the licence's expiry date. Nothing in this program
    ''' issues a licence, so they keep these values unless the program sets them.</summary>
    Public Property iUser As Integer = 0
    Public Property ExpDate As Date = Date.MinValue
    Public Property LivePath As String = ""
    Public Property LiveDate As Date = Date.MinValue
    Public Property AppDate As Date = Date.MinValue
End Class
