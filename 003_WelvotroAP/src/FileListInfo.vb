''' <summary>
''' Holds one listing entry's name, extension, path, size text, timestamp and a file flag that
''' defaults to True.
''' </summary>
Public Class FileListInfo
    Public Property Filename As String
    Public Property Ext As String
    Public Property Path As String
    Public Property Size As String
    Public Property LastModified As DateTime
    Public Property IsFile As Boolean = True
End Class
