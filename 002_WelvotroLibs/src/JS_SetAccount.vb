' Builds the debit and credit summaries of one entry document. The constructor runs DataLoad once
' per side, each time querying GA_tblEntryDetail for the document's MRowID through the shared
' JS_SVR, summed per account and ordered by AccountID. Each side becomes text lines of the form
' "AccountID: amount" together with a line count. Option Compare Text makes the string comparison
' in DataLoad case-insensitive.
Option Compare Text
Public Class JS_SetAccount
    Public Property DocumentID As String
    Public Property DebitText As String
    Public Property CreditText As String
    Public Property DebitLine As Byte
    Public Property CreditLine As Byte
    Public Sub New(_DocID As String)
        DocumentID = _DocID
        DataLoad(True)
        DataLoad(False)
    End Sub
    Private Sub DataLoad(_IsDebit As Boolean)
        Dim _dtEnt As New DataTable
        Dim _AcctID As String = ""
        Dim _Amt As String = ""
        If _IsDebit Then
            JS_Common.JS_SVR.SqlText = "SELECT AccountID, SUM(Debit) AS Amt FROM GA_tblEntryDetail WHERE (MRowID=@MRowID) AND (Debit<>0) GROUP BY AccountID ORDER BY AccountID"
        Else
            JS_Common.JS_SVR.SqlText = "SELECT AccountID, SUM(Credit) AS Amt FROM GA_tblEntryDetail WHERE (MRowID=@MRowID) AND (Credit<>0) GROUP BY AccountID ORDER BY AccountID"
        End If
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            .SqlParaAdd("@MRowID", DocumentID)
            _dtEnt = .ReturnDataTable
        End With
        If _dtEnt.Rows.Count > 0 Then
            For Each drw In _dtEnt.Rows
                ' FormatNumber with zero decimals rounds and groups by the current culture; for
                ' example account 111 summing 1500000.4 gives the line "111: 1,500,000", and
                ' further lines are joined with vbCrLf.
                _Amt = FormatNumber(drw("Amt"), 0)
                _AcctID = IIf(_AcctID = "", _
                               drw("AccountID").ToString & ": " & _Amt, _
                               _AcctID & vbCrLf & drw("AccountID").ToString & ": " & _Amt)
            Next
        End If
        If _IsDebit Then
            ' No rows leave the text empty and the count 0; more than 255 accounts on one side
            ' make CByte throw OverflowException.
            DebitLine = CByte(_dtEnt.Rows.Count)
            DebitText = _AcctID
        Else
            CreditLine = CByte(_dtEnt.Rows.Count)
            CreditText = _AcctID
        End If
    End Sub
End Class
