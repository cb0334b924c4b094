' Wraps FtpWebRequest calls against one FTP folder. GetFtpInfo loads the server address and login
' from AP_spFtpInfo_Get, and each later call builds a fresh request through Request from those
' properties. Execute runs the requests whose answer is text. FileList parses the detailed listing
' that DirectoryExists and GetFileList filter, while DownloadFile, UploadFile and RenameFile drive
' their own requests. ServerCheck is the one member that catches errors; the others let the
' exception reach the caller.
Option Compare Text
Imports System.Net
Imports Welvotro.Libs

''' <summary>
''' The FTP folder that holds attached files: the server comes from AP_spFtpInfo_Get (the company's,
''' or the supplier's when IsSupports), and every call works on the folder ServerAddr points at.
''' </summary>
Public Class AP_clsFtpInfo
    ''' <summary>
    ''' When set to False, ServerCheck shows its failure message in a box; by default it returns
    ''' False silently.
    ''' </summary>
    Public Property IsQuiet As Boolean = True
    Public Property IsSupports As Boolean = False
    Public Property ServerAddr As String = ""
    Public Property UserName As String = ""
    Public Property Password As String = ""
    Public Property ObjFolder As String = ""

    ''' <summary>
    ''' Must run before the other calls, since every request takes its address and credentials from
    ''' these properties.
    ''' </summary>
    Public Sub GetFtpInfo()
        Dim data As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFtpInfo_Get"
            .SqlParaClear()
            .SqlParaAdd("@IsSupports", IsSupports)
            data = .ReturnDataTable
        End With
        ' With no row the properties keep their current values, which are blank on a new instance.
        If data Is Nothing OrElse data.Rows.Count = 0 Then Exit Sub
        With data.Rows(0)
            ServerAddr = JS_Funs.JS_IsNull(.Item("ServerAddr"), "")
            UserName = JS_Funs.JS_IsNull(.Item("UserName"), "")
            Password = JS_Funs.JS_IsNull(.Item("Password"), "")
            ObjFolder = JS_Funs.JS_IsNull(.Item("ObjFolder"), "")
        End With
    End Sub

    Private Function Request(ByVal _Name As String, ByVal _Method As String) As FtpWebRequest
        Dim addr As String = ServerAddr.TrimEnd("/"c) & "/" & IIf(_Name.Equals(""), "", Uri.EscapeDataString(_Name))
        Dim req As FtpWebRequest = CType(WebRequest.Create(addr), FtpWebRequest)
        With req
            .Method = _Method
            .Credentials = New NetworkCredential(UserName, Password)
            ' Binary mode sends bytes unchanged; KeepAlive False closes the control connection
            ' after each request, so nothing is held between calls.
            .UseBinary = True
            .UsePassive = True
            .KeepAlive = False
        End With
        Return req
    End Function

    Private Function Execute(ByVal _Name As String, ByVal _Method As String) As String
        Using res As FtpWebResponse = CType(Request(_Name, _Method).GetResponse(), FtpWebResponse)
            Using reader As New IO.StreamReader(res.GetResponseStream())
                ' The whole reply is read as text; callers that only need success ignore it.
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' True when the folder ServerAddr can be listed.
    ''' </summary>
    Public Function ServerCheck() As Boolean
        Try
            Execute("", WebRequestMethods.Ftp.ListDirectory)
            Return True
        Catch ex As Exception
            If Not IsQuiet Then JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
            Return False
        End Try
    End Function

    Public Function DirectoryExists(ByVal _Folder As String) As Boolean
        ' Only direct children of ServerAddr are checked, and under Option Compare Text the name
        ' comparison ignores case.
        Return FileList().Exists(Function(f) Not f.IsFile AndAlso f.Filename = _Folder)
    End Function

    Public Sub CreateDirectory(ByVal _Folder As String)
        ' Makes the folder under ServerAddr; a server refusal throws to the caller.
        Execute(_Folder, WebRequestMethods.Ftp.MakeDirectory)
    End Sub

    ''' <summary>
    ''' The files (not folders) of ServerAddr: Name, Ext, Size (in KB), LastModified.
    ''' </summary>
    Public Function GetFileList() As DataTable
        Dim data As New DataTable
        data.Columns.Add("Name", GetType(String))
        data.Columns.Add("Ext", GetType(String))
        data.Columns.Add("Size", GetType(String))
        data.Columns.Add("LastModified", GetType(DateTime))
        For Each f In FileList().FindAll(Function(x) x.IsFile)
            data.Rows.Add(f.Filename, f.Ext, f.Size, f.LastModified)
        Next
        Return data
    End Function

    ''' <summary>
    ''' Reads the Unix-style listing: "drwxr-xr-x 1 owner group 4096 Jan 31 12:00 name".
    ''' </summary>
    Private Function FileList() As List(Of FileListInfo)
        Dim list As New List(Of FileListInfo)
        For Each line As String In Execute("", WebRequestMethods.Ftp.ListDirectoryDetails).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' The line is split into at most nine parts, so a name with spaces stays whole in
            ' part(8). Shorter lines, such as a "total" line or a listing in another layout, are
            ' skipped.
            Dim part() As String = line.Split(New Char() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries)
            If part.Length < 9 Then Continue For
            ' Anything whose permissions do not start with "d" counts as a file, links included.
            Dim info As New FileListInfo With {.Filename = part(8), .Path = ServerAddr, .IsFile = Not part(0).StartsWith("d")}
            info.Ext = IO.Path.GetExtension(info.Filename)
            ' Bytes become KB with one decimal in the current culture: 1536 gives "1.5 KB" and
            ' 4096 gives "4.0 KB".
            info.Size = Format(Val(part(4)) / 1024, "#,##0.0") & " KB"
            Dim modified As DateTime
            ' Month, day and time-or-year are parsed with the invariant culture, so "Jan 31 12:00"
            ' takes the current year. A failed parse leaves LastModified unset.
            If DateTime.TryParse(part(5) & " " & part(6) & " " & part(7), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, modified) Then info.LastModified = modified
            list.Add(info)
        Next
        Return list
    End Function

    Public Sub DownloadFile(ByVal _Folder As String, ByVal _FileName As String)
        Using res As FtpWebResponse = CType(Request(_FileName, WebRequestMethods.Ftp.DownloadFile).GetResponse(), FtpWebResponse)
            ' The server file is requested before the local file is created, so a failed request
            ' leaves nothing behind. An existing local file of that name is overwritten.
            Using file As IO.FileStream = IO.File.Create(IO.Path.Combine(_Folder, _FileName))
                res.GetResponseStream().CopyTo(file)
            End Using
        End Using
    End Sub

    Public Sub UploadFile(ByVal _FilePath As String)
        ' Only the file name is kept, so the upload lands in ServerAddr under the same name.
        Dim req As FtpWebRequest = Request(IO.Path.GetFileName(_FilePath), WebRequestMethods.Ftp.UploadFile)
        Using file As IO.FileStream = IO.File.OpenRead(_FilePath)
            Using stream As IO.Stream = req.GetRequestStream()
                file.CopyTo(stream)
            End Using
        End Using
        ' Closing the request stream above ends the upload; GetResponse then surfaces any server
        ' error.
        req.GetResponse().Close()
    End Sub

    Public Sub DeleteFile(ByVal _FileName As String)
        Execute(_FileName, WebRequestMethods.Ftp.DeleteFile)
    End Sub

    ''' <summary>
    ''' The new name comes first and the old name second.
    ''' </summary>
    Public Sub RenameFile(ByVal _NewName As String, ByVal _OldName As String)
        Dim req As FtpWebRequest = Request(_OldName, WebRequestMethods.Ftp.Rename)
        req.RenameTo = _NewName
        req.GetResponse().Close()
    End Sub
End Class
