' Holds a report title plus five title and five signer texts stored per MRowID in
' FR_tblFastReportSign, so MRowID must be set before DataGet, DataSave or DataDel. The constructor
' and a lookup that finds no row both reset every field through IniSign. IsCustom becomes True
' only when DataGet found a stored row, which tells a saved setup apart from the blank default.
Imports System.Windows.Forms

''' <summary>
''' FastReport
''' </summary>
Public Class FR_clsFastReportSign
#Region "****** Property ******"
    Public Property MRowID As String
    Public Property ReportTitle As String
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
#End Region

#Region "****** Procedure ******"
    Public Sub New()
        IniSign()
    End Sub

    Private Sub IniSign()
        ReportTitle = ""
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
        ' DataSave never sends CreatedDate, so this local time stays until DataGet replaces it
        ' with the stored value.
        CreatedDate = Now
        IsCustom = False
    End Sub

    Public Sub DataGet()
        Dim dtb As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM FR_tblFastReportSign WHERE (MRowID=@MRowID)"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            dtb = .ReturnDataTable
        End With
        ' Only the first matching row is read. Each column is cast straight to String or Date, so
        ' a NULL in any of them raises an exception instead of giving a blank.
        If dtb.Rows.Count > 0 Then
            Title1 = dtb.Rows(0)("Title1")
            ReportTitle = dtb.Rows(0)("ReportTitle")
            Title2 = dtb.Rows(0)("Title2")
            Title3 = dtb.Rows(0)("Title3")
            Title4 = dtb.Rows(0)("Title4")
            Title5 = dtb.Rows(0)("Title5")
            Signer1 = dtb.Rows(0)("Signer1")
            Signer2 = dtb.Rows(0)("Signer2")
            Signer3 = dtb.Rows(0)("Signer3")
            Signer4 = dtb.Rows(0)("Signer4")
            Signer5 = dtb.Rows(0)("Signer5")
            CreatorID = dtb.Rows(0)("CreatorID")
            CreatedDate = dtb.Rows(0)("CreatedDate")
            IsCustom = True
        Else
            IniSign()
        End If
    End Sub

    ''' <summary>
    ''' This removes only the stored setup; the fields in memory keep their values until DataGet or
    ''' a new instance resets them.
    ''' </summary>
    Public Function DataDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSign_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)

            Return .ExecNonQuery
        End With
    End Function

    Public Function DataSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSign_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@ReportTitle", ReportTitle)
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
            ' The creator sent is the current login, not the CreatorID property, and IsCustom is
            ' not sent at all.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            Return .ExecNonQuery
        End With
    End Function

#End Region
End Class
