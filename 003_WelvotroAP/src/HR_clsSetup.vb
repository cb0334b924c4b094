' Reads, replaces and clears the HR setup values OldMan and OldWoman kept in HR_tblSetup. DataGet
' copies the first row, and DataSave sends both values with the login ID to HR_spSetup_Save.
Imports System.Data.SqlClient
Imports Welvotro.HR
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class HR_clsSetup

#Region "Properties"

    ''' <summary>
    ''' Defaults of 60 and 55 stay in place when DataGet finds no row; as Byte values they must lie
    ''' in 0 to 255.
    ''' </summary>
    Public Property OldMan As Byte = 60
    Public Property OldWoman As Byte = 55
#End Region

    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM HR_tblSetup"
            .SqlParaClear()
            Dim dt As DataTable = .ReturnDataTable
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    OldMan = dt.Rows(0)("OldMan")
                    OldWoman = dt.Rows(0)("OldWoman")
                End If
            End If
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Truncation empties the whole table, not one row.
            .SqlText = "TRUNCATE TABLE HR_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@OldMan", OldMan)
            .SqlParaAdd("@OldWoman", OldWoman)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
End Class
