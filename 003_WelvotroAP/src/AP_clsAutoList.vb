' Works out the next running number for a document ID made of a fixed text part plus a number, for
' the transaction set in TransID. GetLastNo calls GetLastID, which fetches the highest stored ID
' for TransID, FixedID1 and IsFront, then strips the fixed text and turns what remains into
' NextNo. DataGet loads the numbering settings for TransID, and ExistsID checks a given document
' ID against that transaction. TransID, and for GetLastNo also FixedID1 and IsFront, must be set
' before these calls.
Imports Welvotro.Libs

Public Class AP_clsAutoList

#Region "----- Property -----"
    Public Property TransID() As String 'TransID
    Public Property FixedID1() As String '.Text' --FixedID1
    Public Property FixedID2() As String '.Text' --FixedID2
    Public Property IsFront() As Boolean '.Checked' --IsFront
    Public Property AutoID() As String '.Text' --AutoID
    Public Property CodeID() As String 'CodeID
    Private Property MTable() As String 'Table
    Private Property MRowID() As String 'MRowID
    Private Property EntryID() As String 'EntryID
    Public Property LastID() As String 'LastID As String
    Public Property NextNo() As Integer 'NextNo As Integer
#End Region

#Region "----- Function -----"
    Public Sub DataGet()
        Dim _Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AD_spTransAuto_Get" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            _Data = .ReturnDataTable
        End With
        ' When no settings row exists, all five values become empty strings.
        If _Data.Rows.Count > 0 Then
            AutoID = _Data.Rows(0).Item("AutoID")
            CodeID = _Data.Rows(0).Item("CodeID")
            MTable = _Data.Rows(0).Item("MTable")
            MRowID = _Data.Rows(0).Item("MRowID")
            EntryID = _Data.Rows(0).Item("EntryID")
        Else
            AutoID = ""
            CodeID = ""
            MTable = ""
            MRowID = ""
            EntryID = ""
        End If
    End Sub
    Public Overloads Function ExistsID(_DocID As String) As Boolean
        Dim _Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AD_spTransAuto_Dup" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@DocID", _DocID)
            _Data = .ReturnDataTable
        End With
        ' Any returned row counts as a duplicate; the row contents are not read.
        If _Data.Rows.Count > 0 Then Return True
        Return False
    End Function
    Private Function GetLastID() As String
        Dim _Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AD_spTransAuto_Max" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@FixedID", FixedID1)
            .SqlParaAdd("@IsFront", IsFront)
            _Data = .ReturnDataTable
        End With
        If _Data.Rows.Count > 0 Then
            ' Only the first column of the first row is used.
            LastID = _Data.Rows(0).Item(0)
        Else
            LastID = ""
        End If
        Return LastID
    End Function
    Public Sub GetLastNo()
        GetLastID()
        Dim _MaxNo As String
        ' An empty or too short LastID counts as 0, so NextNo becomes 1. Otherwise IsFront means
        ' the number comes before the fixed text: with FixedID1 INV, LastID 0042INV with IsFront
        ' set and INV0042 with it off both leave 0042, giving NextNo 43.
        If FixedID1.Length >= LastID.Length Then
            _MaxNo = 0
        Else
            If IsFront Then
                _MaxNo = LastID.Substring(0, LastID.Length - FixedID1.Length)
            Else
                _MaxNo = LastID.Substring(FixedID1.Length, LastID.Length - FixedID1.Length)
            End If
        End If
        If IsNumeric(_MaxNo) Then
            NextNo = CInt(_MaxNo) + 1
        Else
            ' When the remainder is not wholly numeric, only a run of digits is kept, read from
            ' the start of the remainder when IsFront is set and from its end otherwise, stopping
            ' at the first non-digit. With IsFront off, remainder A12 gives 12 and NextNo 13; no
            ' digits at all gives NextNo 1.
            Dim _Str As String = ""
            Dim _No As String = ""
            If IsFront Then
                For i As Byte = 0 To _MaxNo.Length - 1
                    _No = _MaxNo.Substring(i, 1)
                    If IsNumeric(_No) Then
                        _Str = _Str & _No
                    Else
                        Exit For
                    End If
                Next
            Else
                For i As Integer = _MaxNo.Length - 1 To 0 Step -1
                    _No = _MaxNo.Substring(i, 1)
                    If IsNumeric(_No) Then
                        _Str = _No & _Str
                    Else
                        Exit For
                    End If
                Next
            End If
            If IsNumeric(_Str) Then
                NextNo = CInt(_Str) + 1
            Else
                NextNo = 1
            End If
        End If
    End Sub
#End Region

End Class
