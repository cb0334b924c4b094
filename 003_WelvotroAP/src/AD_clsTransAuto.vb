' Builds the next document number for a transaction type by joining a zero-padded running number
' with fixed text. GetNextID() runs four steps in order: AutoGet loads the layout settings,
' GetFixedID builds the fixed text from detail rows, GetLastNo reads the highest stored ID to find
' the next number, and SetAutoID pads and joins them, skipping numbers already taken. The steps
' share state through the private properties, so each one depends on what the earlier steps set.
' Option Compare Text makes string comparisons such as the date-format Select Case ignore case.
Option Compare Text

Imports Welvotro.Libs

Public Class AD_clsTransAuto
    Property TransID As String
    Property EntryDate As Date
    Property iData As Byte
    Property BranchID As String
    Property BankAcnoID As String
    Property ObjectID As String
    Property Custom As String = ""
    Property NextID As String 'Next Auto No

    Private Property AutoID As String
    Private Property IsFront As Boolean

    Private Property iLenNo As Byte
    Private Property iLenFull As Byte
    Private Property FixedID1 As String 'Joint
    Private Property FixedID2 As String 'Combobox

    Private Property LastID As String
    Private Property NextNo As Integer


    ''' <summary>
    ''' Next ID: Auto
    ''' </summary> 
    Sub GetNextID()
        AutoGet()
        GetFixedID()
        GetLastNo()
        SetAutoID()
    End Sub

    ''' <summary>
    ''' Settings are reloaded only when _Number is 1 or less. For larger numbers FixedID1, iLenFull
    ''' and IsFront must already hold values from an earlier call on the same instance; otherwise
    ''' FixedID1 is Nothing and its Length fails.
    ''' </summary>
    Sub GetNextID(_Number As Integer)
        If _Number <= 1 Then
            AutoGet()
            GetFixedID()
        End If
        SetManualID(_Number)
    End Sub

    ''' <summary>
    ''' Available digits are iLenFull minus the fixed text length, which replaces the iLenNo read
    ''' from the database. For example, iLenFull 12 with FixedID1 "PV2405-" (7 characters) leaves 5
    ''' digits, so NextNo 42 becomes "PV2405-00042", or "00042PV2405-" when IsFront puts the number
    ''' first.
    ''' </summary>
    Private Sub SetAutoID()
        Dim sIDAuto As String
        Dim iLen As Integer = iLenFull - FixedID1.Length

        ' When the fixed text is longer than iLenFull, or the number does not fit in the remaining
        ' digits, the padded format is dropped and JS_NewID supplies the ID instead.
        If iLen < 0 OrElse (iLen - NextNo.ToString.Length) < 0 Then
            NextID = JS_NewID()
            Exit Sub
        End If
        iLenNo = CByte(iLen)

        Dim iZero = StrDup(iLenNo - NextNo.ToString.Length, "0")
        sIDAuto = iZero & NextNo.ToString
        If IsFront Then
            sIDAuto &= FixedID1
        Else
            sIDAuto = FixedID1 & sIDAuto
        End If

        ' A taken ID moves NextNo up by one and recurses, so the loop ends at the first number the
        ' duplicate check does not find.
        If ExistsID(sIDAuto) Then
            NextNo = NextNo + 1
            SetAutoID()
        Else
            NextID = sIDAuto
        End If
    End Sub

    ''' <summary>
    ''' Follows the same padding and placement as SetAutoID, but the caller's number is used as
    ''' given, with no duplicate check. The Integer passed in is converted to text, so 7 in 5 digits
    ''' gives "00007".
    ''' </summary>
    Private Sub SetManualID(_Number As String)
        Dim sIDAuto As String = ""
        Dim iLen As Integer = iLenFull - FixedID1.Length

        If iLen < 0 OrElse (iLen - _Number.Length) < 0 Then
            NextID = JS_NewID()
            Exit Sub
        End If
        iLenNo = CByte(iLen)

        Dim iZero = StrDup(iLenNo - _Number.Length, "0")
        sIDAuto = iZero & _Number
        If IsFront Then
            sIDAuto &= FixedID1
        Else
            sIDAuto = FixedID1 & sIDAuto
        End If
        NextID = sIDAuto
    End Sub

    Private Sub AutoGet()
        Dim _Table As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransAuto_Get"

            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)

            _Table = .ReturnDataTable()
        End With
        ' Without a settings row, the defaults are AutoID equal to TransID, the number placed
        ' after the fixed text, and a full length of 12.
        If _Table.Rows.Count > 0 Then
            AutoID = _Table.Rows(0)("AutoID")
            IsFront = _Table.Rows(0)("IsFront")

            iLenNo = _Table.Rows(0)("iLenNo")
            iLenFull = _Table.Rows(0)("iLenFull")
        Else
            AutoID = TransID
            IsFront = False

            iLenNo = 3
            iLenFull = 12
        End If
    End Sub

    ''' <summary>
    ''' Only detail rows marked IsJoin build FixedID1, which is the text used for padding, the
    ''' last-ID lookup and stripping. Rows marked IsRun build FixedID2 instead. Kind 1 adds "A" only
    ''' when iData is 0. Kind 4 adds a date part, and other unlisted kinds add FixText as literal
    ''' text.
    ''' </summary>
    Private Sub GetFixedID()
        Dim _AP As New AP_clsAuto With {.AutoID = AutoID}
        _AP.DetailLoad()

        Try
            Dim ID1 As String = "" 'Detail
            Dim ID2 As String = ""  'Master

            If _AP.DetailData.Rows.Count > 0 Then

                Dim iAuto As Byte
                Dim sText As String
                Dim IsJoin As Boolean
                Dim IsRun As Boolean
                Dim sCodeID1 As String

                For i As Integer = 0 To _AP.DetailData.Rows.Count - 1
                    iAuto = _AP.DetailData.Rows(i)("iAuto")
                    sText = JS_IsNull(_AP.DetailData.Rows(i)("FixText"), "")
                    IsJoin = _AP.DetailData.Rows(i)("IsJoin")
                    IsRun = _AP.DetailData.Rows(i)("IsRun")

                    Select Case iAuto
                        Case 1
                            If iData = 0 Then
                                ID1 &= IIf(IsRun, "A", "")
                                ID2 &= IIf(IsJoin, "A", "")
                            End If
                        Case 2, 3, 5, 6, 7, 9
                            sCodeID1 = GetCodeID(iAuto)
                            ID1 &= IIf(IsRun, sCodeID1, "")
                            ID2 &= IIf(IsJoin, sCodeID1, "")
                        Case 4
                            Dim sDate As String
                            ' An empty FixText matches Case Nothing, because VB treats an empty
                            ' string as equal to Nothing, so no date is added. Unknown text falls
                            ' back to yyMM. Single-digit months are padded, so month 5 becomes
                            ' "05".
                            Select Case sText
                                Case "YY"
                                    sDate = Microsoft.VisualBasic.Right(EntryDate.Year.ToString, 2)
                                Case "YYYY"
                                    sDate = EntryDate.Year.ToString
                                Case "YYYYMM"
                                    sDate = EntryDate.Year & StrDup(2 - EntryDate.Month.ToString.Length, "0") & EntryDate.Month.ToString
                                Case "YMM"
                                    sDate = Microsoft.VisualBasic.Right(EntryDate.Year.ToString, 1) & StrDup(2 - EntryDate.Month.ToString.Length, "0") & EntryDate.Month.ToString
                                Case "YYMMDD"
                                    sDate = EntryDate.ToString("yyMMdd")
                                Case "MM"
                                    sDate = StrDup(2 - EntryDate.Month.ToString.Length, "0") & EntryDate.Month.ToString
                                Case Nothing
                                    sDate = ""
                                Case Else 'YYMM
                                    sDate = EntryDate.ToString("yyMM")
                            End Select

                            ID1 &= IIf(IsRun, sDate, "")
                            ID2 &= IIf(IsJoin, sDate, "")
                        Case Else
                            ID1 &= IIf(IsRun, sText, "")
                            ID2 &= IIf(IsJoin, sText, "")
                    End Select
                Next
            Else
                ' With no detail rows, both fixed texts become TransID, then yyMM, then "-".
                ID1 = TransID & EntryDate.ToString("yyMM") & "-"
                ID2 = TransID & EntryDate.ToString("yyMM") & "-"
            End If
            FixedID1 = ID2
            FixedID2 = ID1

        Catch ex As Exception
            FixedID1 = TransID & EntryDate.ToString("yyMM") & "-"
            FixedID2 = TransID & EntryDate.ToString("yyMM") & "-"
            JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Error_, JS_MsgButton.OK)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Each kind looks up CodeID for a different key. Kind 2 and any other kind not listed use the
    ''' branch list.
    ''' </summary>
    Private Function GetCodeID(_iAuto As Byte) As String
        Dim _Value As String
        Dim sIDAuto As String = ""
        Dim _Table As New DataTable

        Select Case _iAuto
            Case 3
                JS_SVR.SqlText = "SELECT CodeID FROM AD_tblTransSetup WHERE (TransID=@ID)"
                _Value = TransID
            Case 5
                JS_SVR.SqlText = "SELECT CodeID FROM CL_tblObjectList WHERE (ObjectID=@ID)"
                _Value = ObjectID
            Case 6
                JS_SVR.SqlText = "SELECT CodeID FROM CL_tblBankAcNo WHERE (BankAcNoID=@ID)"
                _Value = BankAcnoID
            Case 7
                JS_SVR.SqlText = "SELECT CodeID FROM AP_tblAutoList WHERE (RunID=@ID)"
                _Value = TransID
            Case 9
                JS_SVR.SqlText = "SELECT CodeID FROM AP_tblAutoCZ WHERE ((RunID=@ID) AND (Custom=@Custom))"
                _Value = TransID
            Case Else
                JS_SVR.SqlText = "SELECT CodeID FROM AD_tblBranchList WHERE (BranchID=@ID)"
                _Value = BranchID
        End Select

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            .SqlParaAdd("@ID", _Value)

            ' Only kind 9 filters on Custom, so only kind 9 gets the extra parameter.
            If {9}.Contains(_iAuto) Then
                .SqlParaAdd("@Custom", Custom)
            End If

            _Table = .ReturnDataTable()
        End With
        If _Table.Rows.Count > 0 Then
            sIDAuto = JS_IsNull(_Table.Rows(0)(0), "")
            Select Case _iAuto
                Case 5
                    ' An empty object code is replaced with "XXX" so the ID still has text in that
                    ' place.
                    If sIDAuto.Equals("") Then sIDAuto = "XXX"
            End Select
        Else
            ' When no row is found, kinds 3, 7 and 9 use TransID and the others add nothing.
            Select Case _iAuto
                Case 3, 7, 9
                    sIDAuto = TransID
                Case Else
                    sIDAuto = ""
            End Select
        End If

        Return sIDAuto
    End Function

    Sub GetLastNo()
        'Get Last ID No
        Dim ID As String

        GetLastID()
        ' When the last ID is no longer than the fixed text, there is no number part, so "0" is
        ' used and numbering starts at 1. Otherwise the fixed text length is cut from the front or
        ' back, so "PV2405-00041" with 7 fixed characters leaves "00041" and NextNo becomes 42.
        If FixedID1.Length >= LastID.Length Then
            ID = 0
        Else
            If IsFront Then
                ID = LastID.Substring(0, LastID.Length - FixedID1.Length)
            Else
                ID = LastID.Substring(FixedID1.Length, LastID.Length - FixedID1.Length)
            End If
        End If

        If IsNumeric(ID) Then
            NextNo = CInt(ID) + 1
        Else
            Dim ID1 As String = ""
            Dim sString As String = ""
            'Number in String ID
            If IsFront Then
                For i As Byte = 0 To ID.Length - 1
                    sString = ID.Substring(i, 1)
                    If IsNumeric(sString) Then
                        ID1 &= sString
                    Else
                        Exit For
                    End If
                Next
            Else
                For i As Integer = ID.Length - 1 To 0 Step -1
                    sString = ID.Substring(i, 1)
                    If IsNumeric(sString) Then
                        ID1 = sString & ID1
                    Else
                        Exit For
                    End If
                Next
            End If

            If IsNumeric(ID1) Then
                NextNo = CInt(ID1) + 1
            Else
                NextNo = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The procedure is given the fixed text and its position, and the first column of the first
    ''' row is taken as the highest existing ID. With no rows, LastID is empty.
    ''' </summary>
    Private Function GetLastID() As String
        'FixedID must without NumBer Entries
        Dim _Table As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransAuto_Max"

            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@FixedID", FixedID1)
            .SqlParaAdd("@IsFront", IsFront)

            _Table = .ReturnDataTable()
        End With

        If _Table.Rows.Count > 0 Then
            LastID = _Table.Rows(0)(0)
        Else
            LastID = ""
        End If

        Return LastID
    End Function

    Private Function ExistsID(ByVal _DocID As String) As Boolean
        Dim _Table As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransAuto_Dup"

            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@DocID", _DocID)

            _Table = .ReturnDataTable()
        End With

        ' Any row returned means the ID is already used for this TransID.
        If _Table.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
