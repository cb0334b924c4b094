' Tracks sign-off records for one report. DataLoad binds the list for MRowID, DataSave records a
' signer against a report column, and RePrint runs the print procedure for a session. DataSave and
' RePrint take their keys from a JS_ParaFR argument, not from the MRowID property.
Imports System.Windows.Forms
Imports SV
Imports Welvotro.Libs
Public Class FR_clsFastReportSigned
    Public Property MRowID As String
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    Public Sub New()
        IniSign()
    End Sub

    ''' <summary>
    ''' ListBind is created here, but ListData stays Nothing until DataLoad runs.
    ''' </summary>
    Private Sub IniSign()
        MRowID = ""
        ListBind = New BindingSource
    End Sub

#Region " Signed "
    ''' <summary>
    ''' Replaces ListData with the returned table and rebinds ListBind to it.
    ''' </summary>
    Public Sub DataLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSigned_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' iReport is sent as the signed column and StaffID as the signer.
    ''' </summary>
    Public Function DataSave(para As JS_ParaFR) As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSigned_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", para.MRowID)
            .SqlParaAdd("@SignedCol", para.iReport)
            .SqlParaAdd("@SignedID", para.StaffID)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Returns the ExecNonTrans result. The output name comes from the global
    ''' JS_Common.JS_OutputName, not from the argument.
    ''' </summary>
    Public Function RePrint(para As JS_ParaFR) As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportSigned_Print"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", para.SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region

End Class
