' Loads and saves the SMTP account that mail is sent from, and AcctType picks the source. User_Get
' reads one of three sources: the properties of a new Outlook object (AcctType 9), the
' AP_spVersion_Get record (8), or the logged-in user's AD_spUserEmail_Get record (any other
' value). User_Save writes back to the matching procedure. When IsAutoType is set and the stored
' host is empty, User_Get moves to the next source and calls itself again. The chain therefore
' runs from the user record to 8 and then to 9, which never recurses.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AP_clsSender
    Public Property Name As String = ""
    Public Property Address As String = ""
    Public Property PassText As String = ""
    Public Property Host As String = ""
    ''' <summary>
    ''' These defaults hold until User_Get overwrites them from the chosen source.
    ''' </summary>
    Public Property Port As Integer = 587
    Public Property IsSSL As Boolean = True
    Public Property AcctType As Byte = 0
    Public Property IsAutoType As Boolean = True

    Public Sub User_Get()
        Dim OL As New Outlook
        OL.Salt = "<SALT>"

        Dim DT As New DataTable

        ' Source 9 copies straight from the Outlook object, so it ends the fallback chain.
        If AcctType = 9 Then
            Name = OL.Name
            Address = OL.Address
            PassText = OL.PassText
            Host = OL.Host
            Port = OL.Port
            IsSSL = OL.IsSSL
        ElseIf (AcctType = 8) Then
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spVersion_Get"
                .SqlParaClear()
                .SqlParaAdd("@CheckID", OL.CheckID)
                DT = .ReturnDataTable()
            End With

            ' Rows(0) requires the procedure to return at least one row. When IsAutoType is False,
            ' an empty host is copied as it is, and Send later shows its not-configured notice.
            If (DT.Rows(0)("EmailHost").Equals("") AndAlso IsAutoType) Then
                AcctType = 9
                Call User_Get()
            Else
                Name = CStr(DT.Rows(0)("EmailSender"))
                Address = CStr(DT.Rows(0)("EmailAddr"))
                PassText = CStr(DT.Rows(0)("EmailPass"))
                Host = CStr(DT.Rows(0)("EmailHost"))
                Port = CInt(DT.Rows(0)("EmailPort"))
                IsSSL = CBool(DT.Rows(0)("EmailSSL"))
            End If
        Else
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spUserEmail_Get"
                .SqlParaClear()
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@CheckID", "<CHECK_ID>")
                DT = .ReturnDataTable()
            End With

            If (DT.Rows(0)("EmailHost").Equals("") AndAlso IsAutoType) Then
                AcctType = 8
                Call User_Get()
            Else
                ' Here the display name comes from the login name, not from the stored record.
                Name = JS_LoginName
                Address = CStr(DT.Rows(0)("EmailAddr"))
                PassText = CStr(DT.Rows(0)("EmailPass"))
                Host = CStr(DT.Rows(0)("EmailHost"))
                Port = CInt(DT.Rows(0)("EmailPort"))
                IsSSL = CBool(DT.Rows(0)("IsSSL"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Values from 9 upward have no save target and return False. The user record stores no sender
    ''' name, and only AcctType 8 saves it.
    ''' </summary>
    Public Function User_Save() As Boolean
        If (AcctType = 8) Then
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spVersion_Save"
                .SqlParaClear()
                .SqlParaAdd("@EmailSender", Name)
                .SqlParaAdd("@EmailAddr", Address)
                .SqlParaAdd("@EmailText", PassText)
                .SqlParaAdd("@EmailHost", Host)
                .SqlParaAdd("@EmailPort", Port)
                .SqlParaAdd("@EmailSSL", IsSSL)
                Return .ExecNonTrans()
            End With

        ElseIf (AcctType < 8) Then
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spUserEmail_Save"
                .SqlParaClear()
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@EmailAddr", Address)
                .SqlParaAdd("@EmailText", PassText)
                .SqlParaAdd("@EmailHost", Host)
                .SqlParaAdd("@EmailPort", Port)
                .SqlParaAdd("@IsSSL", IsSSL)
                Return .ExecNonTrans()
            End With
        Else
            Return False
        End If
    End Function

End Class
