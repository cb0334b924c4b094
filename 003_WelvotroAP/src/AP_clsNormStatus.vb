' Marks item rows with error text based on the norm status the database reports for one
' transaction, then shows those status rows in a dialog. iNormCheck fetches the rows and hands
' each to iNorm, which finds matching ItemData rows through the column named in ViewI3ID; ItemData
' must be set whenever rows come back.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AP_clsNormStatus
    Public Property TransID As String
    Public Property MRowID As String
    Public Property ViewI3ID As String = "ViewI3ID"
    Public Property ItemData As DataTable

    Public Sub iNormCheck()
        Dim _Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Stt"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            _Data = .ReturnDataTable
        End With
        If _Data.Rows.Count > 0 Then
            For Each row As DataRow In _Data.Rows
                Call iNorm(row)
            Next

            With New AP_frmShowData
                .GridID = "MNSTT"
                .Msg = "Kiểm tra định mức"
                .Data = _Data
                .ShowDialog()
            End With
        End If

    End Sub
    Private Sub iNorm(ByVal _Row As DataRow)
        For Each row As DataRow In ItemData.Rows
            ' Equals compares type as well as value, so both columns must hold the same type, and
            ' Option Compare Text does not apply here.
            If row(ViewI3ID).Equals(_Row("ViewF3ID")) Then
                Dim _iNorm As Object = _Row("iNorm")
                ' A value of 0 or 1 sets one of two error texts; any other value clears the row's
                ' errors.
                If _iNorm = 0 Then
                    row.RowError = "Sản phẩm chưa có định mức."
                ElseIf _iNorm = 1 Then
                    row.RowError = "Đã có định mức, nhưng Chưa duyệt."
                Else
                    row.ClearErrors()
                End If
            End If
        Next
    End Sub

End Class
