' Holds the header of one daily list: the values that select it (transaction, department, machine
' category, work date, shift) and three filter values, plus the MRowID the server returns for that
' selection. DataGet sends the selection to a stored procedure and keeps only the returned MRowID.
' InstDataGet must come after it, since it sends that MRowID to a second procedure and keeps the
' result in InstData. Both catch every exception, so callers see only an empty MRowID or a False
' result.
Imports Welvotro.Libs

Public Class YP_clsDailyList
    Public Property TransID As String
    Public Property DepartID As String
    Public Property MacCateID As String
    Public Property WorkDate As Date
    Public Property ShiftCode As String
    Public Property ShiftSub As String
    Public Property MRowID As String
    Public Property SessionID As String

    Public Property ModelID As String
    Public Property ProdLineID As String
    Public Property MachineID As String

    Public Property InstData As DataTable
    ''' <summary>
    ''' Each instance gets its own SessionID. Every string starts empty rather than Nothing, and
    ''' WorkDate starts at today's date.
    ''' </summary>
    Public Sub New()
        SessionID = JS_NewID()
        ModelID = ""
        ProdLineID = ""
        MachineID = ""

        TransID = ""
        DepartID = ""
        MacCateID = ""
        WorkDate = Today()
        ShiftCode = ""
        ShiftSub = ""
        MRowID = ""
    End Sub

    ''' <summary>
    ''' MRowID is cleared first, so a failed or empty lookup leaves it empty instead of keeping the
    ''' previous list's ID.
    ''' </summary>
    Public Sub DataGet()
        MRowID = ""
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyList_Get"

                .SqlParaClear()
                .SqlParaAdd("@TransID", TransID)
                .SqlParaAdd("@DepartID", DepartID)
                .SqlParaAdd("@MacCateID", MacCateID)
                .SqlParaAdd("@WorkDate", WorkDate)
                .SqlParaAdd("@ShiftCode", ShiftCode)
                .SqlParaAdd("@CreatorID", JS_LoginID)

                Dim da As DataTable = .ReturnDataTable()
                ' Only the first row is read. If the result is empty, this line throws and the
                ' error is caught below, so MRowID stays empty.
                MRowID = da.Rows(0)("MRowID")
            End With
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Returns True whenever a table came back, even one with zero rows; if DataGet left MRowID
    ''' empty, an empty string is sent.
    ''' </summary>
    Public Function InstDataGet() As Boolean
        Dim iBol As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyList_Bal"

                .SqlParaClear()
                .SqlParaAdd("@MRowID", MRowID)
                InstData = .ReturnDataTable()
            End With


            If Not InstData Is Nothing Then
                iBol = True
            End If
        Catch ex As Exception

        End Try
        Return iBol
    End Function

End Class
