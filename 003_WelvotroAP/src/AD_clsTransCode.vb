' Builds the next document number for a transaction. A pipe-separated template comes from the
' transaction setup, or a built-in default, and becomes a fixed text of looked-up codes, date
' parts and literals. A run of # marks in it sets the width and side of the running number.
' GetNextID hands that fixed text to a stored procedure that returns the next number, while the
' numbered overload pads a given number and joins it to the fixed text itself.
Option Compare Text

Imports Welvotro.Libs

Public Class AD_clsTransCode
    Public Property TblName As String = ""
    Public Property EntryName As String = ""
    Public Property TransID As String = ""
    Public Property EntryDate As Date = Today
    Public Property BranchID As String = ""
    Public Property BankAcnoID As String
    Public Property ObjectID As String = ""
    Public Property DataID As Byte

    Public Property Custom As String = ""
    Public Property NextID As String = ""

    Public Property IsFront As Boolean = False
    ''' <summary>
    ''' Width of the running number; GetFixedText overwrites it from the # token and lowers it
    ''' further when DataID is 0.
    ''' </summary>
    Public Property LenNo As Byte = 4
    Public Property FixedID As String = ""

    Public Sub New()
        _Custom = ""
    End Sub

    Public Sub GetNextID()
        FixedID = GetFixedText()
        GetEntryID()
    End Sub
    ''' <summary>
    ''' For 1 or less the stored procedure still runs, then the padded manual number replaces its
    ''' result; above 1 only the fixed text is built.
    ''' </summary>
    Public Sub GetNextID(_Number As Integer)

        If _Number <= 1 Then
            GetNextID()
        Else
            GetFixedID()
        End If
        SetManualID(_Number)

    End Sub

    Public Sub GetFixedID()
        FixedID = GetFixedText()
    End Sub

    Private Sub GetEntryID()

        Dim prmID = New SqlClient.SqlParameter
        With prmID
            .Direction = ParameterDirection.Output
            .SqlDbType = SqlDbType.VarChar
            .ParameterName = "@NextID"
            .Size = -1
        End With

        ' JS_SVR is shared, so its parameters are cleared before this call adds its own; the
        ' output parameter carries the new ID back.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransCode_Get"

            .SqlParaClear()
            .SqlParaAdd("@TblName", TblName)
            .SqlParaAdd("@EntryName", EntryName)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@FixedID", FixedID)
            .SqlParaAdd("@LenNo", LenNo)
            .SqlParaAdd("@IsFront", IsFront)
            .SqlParaAdd(prmID)
            .ExecNonTrans()
        End With

        NextID = prmID.Value
    End Sub
    Private Sub SetManualID(_number As String)
        ' Left-pads with zeros up to LenNo and never truncates: LenNo 3 and number 7 give "007",
        ' while 1234 stays "1234".
        Dim newID As String = StrDup(Math.Max(0, LenNo - _number.Length), "0")
        newID += _number

        ' IsFront is set when the # token came first in the template, so the number leads and the
        ' fixed text trails.
        If IsFront Then
            newID += FixedID
        Else
            newID = FixedID + newID
        End If


        NextID = newID
    End Sub

    Private Function GetFixedText() As String
        Dim result As String = ""
        Dim _Words As String() = GetAutoText().Split("|")
        If _Words.Count <= 0 Then Return result

        For i As Integer = 0 To _Words.Count - 1
            Dim wd As String = ""
            ' Option Compare Text makes these token matches case-insensitive, so "[BRANCH]"
            ' matches too.
            Select Case _Words(i)
                Case "[Branch]", "Branch" : wd = GetCodeID("ADB")
                Case "[Trans]", "Trans" : wd = GetCodeID("ADT")
                Case "[Object]", "Object" : wd = GetCodeID("CLO")
                Case "[Bank]", "Bank" : wd = GetCodeID("CLB")
                Case "[Custom]", "Custom" : wd = GetCodeID("CZ")
                ' Adds "A" only when DataID is 0, and nothing otherwise.
                Case "[Data]", "Data" : If DataID = 0 Then wd += "A"
                Case "[yy]", "yy" : wd += Right(EntryDate.Year.ToString, 2)
                Case "[yyyy]", "yyyy" : wd += EntryDate.Year.ToString
                Case "[yyMM]", "yyMM" : wd += EntryDate.ToString("yyMM")
                Case "[yyyyMM]", "yyyyMM" : wd += EntryDate.Year & JS_Num2Text(2, EntryDate.Month.ToString)
                Case "[yyMMdd]", "yyMMdd" : wd += EntryDate.ToString("yyMMdd")
                Case Else
                    ' A # token adds no text; its length becomes LenNo. Every token reaching this
                    ' branch, literals included, lowers LenNo by one when DataID is 0 and LenNo is
                    ' above 3: in the default template "-" takes 4 to 3, then "####" sets 4 and
                    ' drops it back to 3.
                    If _Words(i).Contains("#") Then
                        LenNo = _Words(i).Length
                        If i = 0 Then IsFront = True
                    Else
                        wd = _Words(i)
                    End If
                    If DataID = 0 AndAlso LenNo > 3 Then LenNo -= 1

            End Select
            result += wd

        Next
        FixedID = result

        Return result
    End Function

    Private Function GetAutoText() As String
        Dim result As String = "[Branch]|[Trans]|[Data]|[yyMM]|-|####"

        Dim _dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT AutoText FROM AD_tblTransSetup WHERE (TransID=@TransID)"

            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            _dt = .ReturnDataTable
        End With
        ' Without a setup row for TransID the default template is used.
        If _dt IsNot Nothing AndAlso _dt.Rows.Count > 0 Then result = _dt.Rows(0).Item("AutoText")

        Return result
    End Function
    Private Function GetCodeID(objID As String) As String
        Dim result As String = ""
        Dim _dt As New DataTable

        Dim keyWhere As String
        ' Each object type picks its table and key column; the CZ lookup also filters by Custom.
        Select Case objID.ToUpper
            Case "ADB" : With JS_SVR : .SqlText = "SELECT CodeID FROM AD_tblBranchList WHERE (BranchID=@WhereID)" : End With : keyWhere = BranchID
            Case "ADT" : With JS_SVR : .SqlText = "SELECT CodeID FROM AD_tblTransSetup WHERE (TransID=@WhereID)" : End With : keyWhere = TransID
            Case "CLO" : With JS_SVR : .SqlText = "SELECT CodeID FROM CL_tblObjectList WHERE (ObjectID=@WhereID)" : End With : keyWhere = ObjectID

            Case "CLB" : With JS_SVR : .SqlText = "SELECT CodeID FROM CL_tblBankAcno WHERE (BankAcnoID=@WhereID)" : End With : keyWhere = BankAcnoID
            Case "CZ" : With JS_SVR : .SqlText = "SELECT CodeID FROM AD_tblTransCZ WHERE ((TransID=@WhereID) AND (CustomID=@Custom))" : End With : keyWhere = TransID
            Case Else : keyWhere = ""
        End Select

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            .SqlParaAdd("@WhereID", keyWhere)
            If objID.Equals("CZ") Then .SqlParaAdd("@Custom", Custom)
            _dt = .ReturnDataTable
        End With

        ' Only the first row counts. An empty object code becomes "XXX"; with no row, transaction
        ' and custom codes fall back to TransID itself and the others to empty.
        If _dt IsNot Nothing AndAlso _dt.Rows.Count > 0 Then
            result = _dt.Rows(0).Item(0)
            Select Case objID
                Case "CLO" : If result.Equals("") Then result = "XXX"
            End Select
        Else
            Select Case objID
                Case "ADT", "CZ" : result = TransID
                Case Else : result = ""
            End Select
        End If

        Return result
    End Function


End Class
