' Holds the five title and signer pairs of a report's signature block, keyed by MRowID. The
' constructor and IniSign set empty defaults. DataGet fills the properties from
' FR_tblFastReportSign or falls back to those defaults, and IsCustom records which of the two
' happened. DataSave and DataDel write or remove the record through stored procedures on
' JS_Common.JS_Svr.
Imports SV
Imports Welvotro.Libs

Public Class FR_clsFastReportSign
    Public Property MRowID As String
    Public Property Title1 As String
    Public Property Title2 As String
    Public Property Title3 As String
    Public Property Title4 As String
    Public Property Title5 As String
    Public Property Signer1 As String
    Public Property Signer2 As String
    Public Property Signer3 As String
    Public Property Signer4 As String
    Public Property Signer5 As String
    Public Property CreatorID As String
    Public Property CreatedDate As Date
    Public Property IsCustom As Boolean

    Public Sub New()
        IniSign()
    End Sub

    ''' <summary>
    ''' Sets every title, signer and CreatorID to an empty string, stamps CreatedDate with the
    ''' current time and marks the block as not custom.
    ''' </summary>
    Private Sub IniSign()
        Title1 = ""
        Title2 = ""
        Title3 = ""
        Title4 = ""
        Title5 = ""
        Signer1 = ""
        Signer2 = ""
        Signer3 = ""
        Signer4 = ""
        Signer5 = ""
        CreatorID = ""
        CreatedDate = Now
        IsCustom = False
    End Sub

    ''' <summary>
    ''' MRowID must be set first. The text query passes it as a parameter instead of joining it into
    ''' the SQL string. Only the first matching row is read. A found row sets IsCustom to True; no
    ''' row restores the defaults through IniSign.
    ''' </summary>
    Public Sub DataGet()
        Dim data As New DataTable
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM FR_tblFastReportSign WHERE (MRowID=@MRowID)"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            data = .ReturnDataTable()
        End With
        If data.Rows.Count > 0 Then
            Title1 = data.Rows(0)("Title1")
            Title2 = data.Rows(0)("Title2")
            Title3 = data.Rows(0)("Title3")
            Title4 = data.Rows(0)("Title4")
            Title5 = data.Rows(0)("Title5")
            Signer1 = data.Rows(0)("Signer1")
            Signer2 = data.Rows(0)("Signer2")
            Signer3 = data.Rows(0)("Signer3")
            Signer4 = data.Rows(0)("Signer4")
            Signer5 = data.Rows(0)("Signer5")
            CreatorID = data.Rows(0)("CreatorID")
            CreatedDate = data.Rows(0)("CreatedDate")
            IsCustom = True
        Else
            IniSign()
        End If
    End Sub

    ''' <summary>
    ''' Removes the signature record for the current MRowID and returns the ExecNonTrans result.
    ''' </summary>
    Public Function DataDel() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSign_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends only the key, titles and signers. The creator comes from JS_Common.JS_LoginID rather
    ''' than the CreatorID property, and CreatedDate and IsCustom are not passed.
    ''' </summary>
    Public Function DataSave() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSign_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@Title1", Title1)
            .SqlParaAdd("@Title2", Title2)
            .SqlParaAdd("@Title3", Title3)
            .SqlParaAdd("@Title4", Title4)
            .SqlParaAdd("@Title5", Title5)
            .SqlParaAdd("@Signer1", Signer1)
            .SqlParaAdd("@Signer2", Signer2)
            .SqlParaAdd("@Signer3", Signer3)
            .SqlParaAdd("@Signer4", Signer4)
            .SqlParaAdd("@Signer5", Signer5)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
End Class
