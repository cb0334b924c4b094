Imports System.IO

''' <summary>
''' File helpers the program calls as Welvotro.SVR.Libs.
''' </summary>
Public Module Libs
    ''' <summary>The log file, next to the program.</summary>
    Private ReadOnly LogFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Welvotro.log")

    ''' <summary>Appends a time-stamped line to the log. A log that can't be written is skipped, so
    ''' logging never breaks the caller.</summary>
    Public Sub JS_LogText(ByVal text As String)
        Try
            File.AppendAllText(LogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & text & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub

    Public Function JS_FileExists(ByVal fileName As String) As Boolean
        Return Not String.IsNullOrEmpty(fileName) AndAlso File.Exists(fileName)
    End Function

    Public Function JS_FolderExists(ByVal folderName As String) As Boolean
        Return Not String.IsNullOrEmpty(folderName) AndAlso Directory.Exists(folderName)
    End Function
End Module
