' Spells a decimal money amount out in Vietnamese or English words, and fills a Word document's
' placeholders from a DataTable row. MoneyByWord picks the language and the currency label.
' CS_proNtoC then splits the amount into a whole part and two-digit cents and cuts the whole part
' into three-digit groups from the left. CS_proDoi3So reads each group digit by digit through
' CS_proMangmoth, and CS_DoiPhanLe reads the cents the same way. The integers k and _Lang are
' passed ByRef into CS_proMangmoth, so each digit call leaves state that changes how the next
' digit is worded.
Option Compare Text

Public Module JS_InWords

    Public Function MoneyByWord(pMoney As Decimal, pLanguage As String, pCurrency As String) As String
        Dim iLen As Integer
        '---------
        If pLanguage.Equals("EG") = True Then iLen = 0 Else iLen = 1
        '---------
        Dim sCurr As String
        ' VND keeps its code in both languages, and an unknown code is printed exactly as passed.
        If pCurrency.Equals("VND") = True Then
            sCurr = "VND"
        ElseIf pCurrency.Equals("USD") = True Then
            sCurr = IIf(iLen = 1, "đô la Mỹ", "USD")
        ElseIf pCurrency.Equals("EUR") = True Then
            sCurr = IIf(iLen = 1, "euro", "EUR")
        Else
            sCurr = pCurrency
        End If

        MoneyByWord = CS_proNtoC(pMoney, iLen, sCurr)
    End Function

    '----------------------------------------------
    '-- iLan = 1: Tieng Viet , 0: Tieng Anh
    '----------------------------------------------
    Private Function CS_proNtoC(_Number As Decimal, _Lang As Integer, _Currency As String) As String

        Dim _Kq As String
        Dim _StrSo As String
        Dim _Len As Integer
        Dim iLuiVit As Integer
        Dim iNhom As Integer
        Dim _STT As Integer
        Dim _Dau As String
        Dim _Hau2chuso As String
        Dim _Hau As String
        ' The static array keeps its values between calls, but it is rewritten at the start of
        ' every call, so the current language always wins. The index is the group's place from the
        ' right: 1 thousand, 2 million, 3 billion, and 4 thousand again for thousands of billions.
        Static _Mangso(4) As String

        '*** _Mangso la mang hau toi trieu, ty, trieu nghin, nghin

        _Hau2chuso = ""
        _Hau = ""
        _Dau = ""

        _Mangso(0) = ""
        _Mangso(1) = IIf(_Lang = 1, "ngàn ", "thousand ")
        _Mangso(2) = IIf(_Lang = 1, "triệu ", "million ")
        _Mangso(3) = IIf(_Lang = 1, "tỷ ", "billion ")
        _Mangso(4) = IIf(_Lang = 1, "ngàn ", "thousand ")

        If _Number = 0 Then
            '*** Neu tien la 0 dong
            If _Lang = 1 Then
                _Kq = IIf(_Currency.Equals("VND") = False, "Không " & _Currency & "", "Không đồng")
            Else
                _Kq = IIf(_Currency.Equals("VND") = False, "Zero " & _Currency & "", "Zero " & _Currency & "")
            End If
        Else
            '*** Neu tien < 1 dong
            If _Number < 1 Then
                ' Every amount below 1, negatives included, keeps only the last two digits of its
                ' two-decimal text as cents, so 0.45 gives "45".
                _Hau2chuso = Format(_Number, "0.00")
                _Hau2chuso = Microsoft.VisualBasic.Right(_Hau2chuso, 2)

                If _Lang = 1 Then
                    _Kq = IIf(_Currency.Equals("VND"), "Không đồng", "Không " & _Currency & "")
                Else
                    _Kq = "Zero " & _Currency
                End If
                _Kq = _Kq & IIf(_Lang = 1, " và ", " and ") & CS_DoiPhanLe(_Hau2chuso, _Lang) & "cents"
            Else
                '*** Neu tien >= 1 dong
                '*** Chuyen sang chuoi & lay phan cents (neu co)
                If _Currency.Equals("VND") Then
                    ' VND is rounded to a whole number, so no cents are read.
                    _StrSo = _Number.ToString("0")
                Else
                    _StrSo = _Number.ToString("0.00")
                    ' The separator is read as the third character from the right, so whichever
                    ' decimal mark the current culture prints is found by the InStr below.
                    _Dau = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(_StrSo, 3), 1)
                End If

                '*** Dem so vi tri ky tu, neu > field size thi thoai
                _Len = Microsoft.VisualBasic.Len(_StrSo)
                If _Currency.Equals("VND") = False Then
                    ' Text longer than 18 characters shows a message and returns Nothing.
                    If _Len > 18 Then
                        MsgBox("Không đọc được")
                        _Kq = vbNullString
                        Exit Function
                    End If

                    '*** Cat phan cents
                    iLuiVit = Microsoft.VisualBasic.InStr(1, _StrSo, _Dau, CompareMethod.Text)

                    If iLuiVit > 1 Then
                        ' Example: "1234.56" has length 7 and the separator at 5, so the cents are
                        ' "56" and the whole part is "1234" with length 4.
                        _Hau2chuso = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(_StrSo, _Len - iLuiVit), 2)
                        _StrSo = Microsoft.VisualBasic.Left(_StrSo, iLuiVit - 1)
                        _Len = Microsoft.VisualBasic.Len(_StrSo)
                    Else
                        _Hau2chuso = ""
                    End If
                End If

                '*** Nhom tung ba chu so va doi
                _Hau = ""
                ' Fourteen digits allow at most five groups, which is hundreds of thousands of
                ' billions.
                If _Len > 14 Then
                    '*** Qua lon
                    MsgBox("Không đọc được")
                    _Kq = vbNullString
                Else
                    '*** = 14 Ti, >=1000 ty thi them "ty", neu >=1000 trieu thi them "trieu" , >=nghin thi cho "ngan"
                    '*** Nhom tung ba chu so. Tinh so lan nhom
                    iNhom = _Len \ 3
                    '*** So du neu khong chia het
                    iLuiVit = _Len Mod 3
                    '*** Neu vua nhom xong, tai iLuiVit = 0 thi khong cong them
                    If (iNhom >= 1 And iLuiVit = 0) Then
                        ' _STT becomes the _Mangso index of the leftmost group. For 1234567
                        ' (length 7), iNhom is 2 with remainder 1, so _STT is 2 (million). For
                        ' 123456, the remainder is 0, so _STT is 1.
                        _STT = iNhom - 1
                    Else
                        _STT = iNhom
                    End If
                    ' From here on iNhom counts passes, and it drives the Left/Right slicing of
                    ' each group.
                    iNhom = 0
                    '*** Neu vua nhom xong, tai iLuiVit = 0 thi them 3
                    iLuiVit = IIf(iLuiVit = 0, 3, iLuiVit)
                    '*** Vong nhom chinh
                    While _STT >= 0
                        ' Each pass takes the next group from the left as three characters;
                        ' the leading group is only iLuiVit wide and is padded with blanks.
                        ' For 1234567 the groups are "  1", "234", "567".
                        _Dau = CInt(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(_StrSo, iNhom * 3 + iLuiVit), IIf(iNhom = 0, iLuiVit, 3))).ToString(If(iNhom = 0, "", "000")).PadLeft(3)
                        '*** Tang _Lang = 4 de khong doi "lăm" ra "năm" cho tien te
                        If _Lang <> 1 Then
                            ' In English, the first group runs with _Lang 4 and the last group
                            ' with _Lang 3, and only 3 produces hyphens. A single-group amount
                            ' stays at 4, so 34 reads "thirty four", while 1234 ends
                            ' "thirty-four".
                            If iNhom = 0 Then
                                _Lang = 4
                            ElseIf _STT = 0 Then
                                _Lang = 3
                            End If
                        End If
                        ' A group's suffix is added when the group is not "000". Index 3 always
                        ' gets "billion", so 5000000000000 reads "five thousand billion".
                        _Hau = _Hau & CS_proDoi3So(_Dau, _Lang) & IIf(_Dau <> "000" Or _STT = 3, _Mangso(_STT), "")
                        '*** Giam mang so xuong, neu = -1 thi thoat While
                        _STT = _STT - 1
                        ''*** Tang bien nhom
                        iNhom = iNhom + 1
                    End While
                    _Len = Microsoft.VisualBasic.Len(_Hau)
                    ' A one-digit cents string would otherwise be read as ones rather than tens.
                    If Microsoft.VisualBasic.Len(_Hau2chuso) = 1 Then _Hau2chuso = _Hau2chuso & "0"

                    ' Each group's words end in a space, so the currency is appended directly.
                    ' Only the first letter is uppercased.
                    _Kq = UCase(Microsoft.VisualBasic.Left(_Hau, 1)) & Microsoft.VisualBasic.Right(_Hau, _Len - 1)
                    If _Lang = 1 Then
                        ' Example: 1234.56 USD gives "Một ngàn hai trăm ba mươi bốn đô la Mỹ năm
                        ' mươi sáu cents", and VND adds "đồng chẵn".
                        _Kq = _Kq & IIf(_Currency.Equals("VND") = False, _Currency, "đồng chẵn") & IIf(Val(_Hau2chuso) = 0, "", " " & CS_DoiPhanLe(_Hau2chuso, _Lang) & IIf(_Currency.Equals("VND") = False, "cents", " xu"))
                    Else
                        ' Example: 1234.56 USD gives "One thousand two hundred thirty-four USD and
                        ' fifty-six cents". Zero cents add nothing.
                        _Kq = _Kq & _Currency & IIf(Val(_Hau2chuso) = 0, "", " and " & CS_DoiPhanLe(_Hau2chuso, _Lang) & IIf(_Currency.Equals("VND") = False, "cents", " xu"))
                    End If
                End If
            End If
        End If

        CS_proNtoC = _Kq
    End Function

    ''' <summary>
    ''' Reads the two cent characters as tens (iTrit 2) and ones (iTrit 1). _Lang2l is passed as k,
    ''' so the tens digit's state reaches the ones digit. Cents of zero return Nothing.
    ''' </summary>
    Private Function CS_DoiPhanLe(StrSo As String, _Lang As Integer) As String
        Dim _Lang2l As Integer
        Dim iTrit As Integer
        Dim _Item2c As String
        Dim _Kqoai As String
        Dim i As Integer
        Dim _Tmp As String = ""

        _Item2c = ""
        _Lang2l = 1
        iTrit = 2
        _Kqoai = ""

        If Val(StrSo) = 0 Then
            CS_DoiPhanLe = vbNullString
        Else
            For i = 1 To 2
                _Item2c = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(StrSo, i), 1)
                If _Item2c <> " " Then
                    Dim _Chiso As Integer = Val(_Item2c)
                    ' pMuoi is True when the first cent digit is blank, 0 or 1, which selects
                    ' "một" rather than "mốt" for a final 1.
                    _Item2c = CS_proMangmoth(Microsoft.VisualBasic.Left(StrSo, 1) = " " OrElse Microsoft.VisualBasic.Left(StrSo, 1) = 0 OrElse Microsoft.VisualBasic.Left(StrSo, 1) = 1, _Chiso, iTrit, _Lang2l, _Lang)
                    If _Lang = 1 Then
                        _Tmp = IIf(iTrit = 1, "", IIf((iTrit = 3 And _Chiso <> 0), "trăm ", IIf((iTrit = 2 And _Chiso <> 1 And _Chiso <> 0), "mươi ", "")))
                    End If
                    _Kqoai = _Kqoai & _Item2c & _Tmp
                End If
                iTrit = iTrit - 1
            Next i
            CS_DoiPhanLe = _Kqoai
        End If
    End Function

    ''' <summary>
    ''' Reads one space-padded group. Blank characters are skipped, and _Hang counts 3, 2, 1 for
    ''' hundreds, tens and ones. _STT starts at 1 on each call and is passed as k, so the state
    ''' never crosses groups.
    ''' </summary>
    Private Function CS_proDoi3So(StrSo As String, _Lang As Integer) As String
        Dim _Hang As Integer
        Dim _STT As Integer = 1 '* 0 thi hang tram, 1: thi ten, >9: hơn kém
        Dim _Kq As String
        Dim j As Integer
        Dim _Chiso As String

        '*** Return hang tram, hang chuc, hang don vi
        j = 1
        _Kq = ""
        If StrSo = "000" Then
            CS_proDoi3So = _Kq
        Else
            _Hang = 3 ' Hang
            For j = 1 To 3
                _Chiso = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(StrSo, j), 1)
                If _Chiso <> " " Then
                    Dim _Chiso2 As Integer = Val(_Chiso)
                    If j = 3 Then
                        ' The ones digit gets pMuoi True when the tens is blank, 0 or 1, so 11
                        ' reads "mười một" and 21 reads "hai mươi mốt".
                        _Chiso = CS_proMangmoth(IIf(Mid(StrSo, 2, 1) <> " " AndAlso Mid(StrSo, 2, 1) <> 0 AndAlso Mid(StrSo, 2, 1) <> 1, False, True), _Chiso2, _Hang, _STT, _Lang)
                    Else
                        ' When the last two digits are "00", the tens word is skipped, so "500"
                        ' reads "năm trăm " with no "lẻ".
                        If Right(StrSo, 2) = "00" And _Hang = 2 Then
                            _Chiso = ""
                        Else
                            _Chiso = CS_proMangmoth(True, _Chiso2, _Hang, _STT, _Lang)
                        End If
                    End If
                    Dim _Tmp As String
                    If _Lang = 1 Then
                        ' Place words are added only after nonzero digits. In Vietnamese "mươi" is
                        ' left out after 1, because CS_proMangmoth already returns "mười".
                        _Tmp = IIf(_Hang = 1, "", IIf((_Hang = 3 And _Chiso2 <> 0), "trăm ", IIf((_Hang = 2 And _Chiso2 <> 1 And _Chiso2 <> 0), "mươi ", "")))
                    Else
                        _Tmp = IIf(_Hang <> 3, "", IIf((_Chiso2 <> 0), "hundred ", ""))
                    End If
                    _Kq = _Kq & _Chiso & _Tmp
                End If
                _Hang = _Hang - 1
            Next j
            CS_proDoi3So = _Kq
        End If
    End Function

    ''' <summary>
    ''' Returns the word for one digit at place hang (3 hundreds, 2 tens, 1 ones). k carries what
    ''' the previous digit left and is reset before returning. _Lang 3 and 2 steer English
    ''' hyphenation.
    ''' </summary>
    Private Function CS_proMangmoth(ByVal pMuoi As Boolean, chiso As Integer, hang As Integer, ByRef k As Integer, ByRef _Lang As Integer) As String

        Dim ketqua As String
        Dim Item As String = ""

        ketqua = ""
        If _Lang = 1 Then
            Select Case chiso
                Case 0
                    ' A zero sets k and is worded in the same call. A zero hundreds returns "không
                    ' trăm ", and a zero tens returns "lẻ ", so "005" reads "không trăm lẻ năm ".
                    If hang = 2 Then k = 4 Else If hang = 3 Then k = 5
                Case 1
                    Item = IIf(hang = 2, "mười ", IIf(pMuoi = True, "một ", "mốt "))
                Case 2
                    Item = "hai "
                Case 3
                    Item = "ba "
                Case 4
                    Item = "bốn "
                Case 5
                    ' k is 0 or 2 only right after a tens digit of 2–9 or of 1, 5, so 15 and 25
                    ' end in "lăm" while a lone 5 reads "năm".
                    Item = IIf(k = 0, "lăm ", IIf(k = 2, "lăm ", "năm "))
                Case 6
                    Item = "sáu "
                Case 7
                    Item = "bảy "
                Case 8
                    Item = "tám "
                Case 9
                    Item = "chín "
                Case Else
                    Item = ""
            End Select
            If k = 4 Then
                ketqua = "lẻ " & Item
            ElseIf k = 5 Then
                ketqua = "không trăm " & Item
            Else
                ketqua = Item
            End If
            k = 1
            If hang = 2 Then
                ' A tens of 1 or 5 leaves k at 2, another nonzero tens leaves 0, and a zero tens
                ' leaves 1, which drives "lăm" and "mốt".
                If chiso = 1 Or chiso = 5 Then
                    k = 2
                ElseIf chiso <> 1 And chiso <> 0 Then
                    k = 0
                End If
            End If
        Else '_Lang=0 American
            '*** Neu ten, khong du  then CS_proMangmoth=""
            Select Case chiso
                Case 0
                    ' A tens of 1 returns nothing and sets k to 0, so the next ones digit at hang
                    ' 1 becomes a teen word, and a 0 becomes "ten".
                    Item = IIf(hang = 1 And k = 0, "ten ", "")
                Case 1
                    Item = IIf(hang = 2, "", IIf((hang = 1 And k = 0), "eleven", "one"))
                Case 2
                    Item = IIf(hang = 2, "twenty", IIf((hang = 1 And k = 0), "twelve", "two"))
                Case 3
                    Item = IIf(hang = 2, "thirty", IIf((hang = 1 And k = 0), "thirteen", "three"))
                Case 4
                    Item = IIf(hang = 2, "forty", IIf((hang = 1 And k = 0), "fourteen", "four"))
                Case 5
                    Item = IIf(hang = 2, "fifty", IIf((hang = 1 And k = 0), "fifteen", "five"))
                Case 6
                    Item = IIf(hang = 2, "sixty", IIf((hang = 1 And k = 0), "sixteen", "six"))
                Case 7
                    Item = IIf(hang = 2, "seventy", IIf((hang = 1 And k = 0), "seventeen", "seven"))
                Case 8
                    Item = IIf(hang = 2, "eighty", IIf((hang = 1 And k = 0), "eighteen", "eight"))
                Case 9
                    Item = IIf(hang = 2, "ninety", IIf((hang = 1 And k = 0), "nineteen", "nine"))
            End Select
            ' With _Lang 3, a nonzero ones after a non-teen tens is hyphenated: "thirty" then
            ' "-four ".
            If _Lang = 3 And hang = 1 And chiso <> 0 And k <> 0 Then
                Item = "-" & Item & " "
            ElseIf _Lang = 3 Then
                If chiso = 1 And hang = 2 Then
                    Item = Item & " "
                ElseIf chiso = 0 And hang = 2 Then
                    ' A zero tens switches the caller's copy of _Lang to 2, so cents "05" read
                    ' "five " without a hyphen.
                    _Lang = 2
                Else
                    If hang <> 2 Then Item = Item & " "
                End If
            Else
                If hang = 2 And chiso = 1 Then
                ElseIf chiso <> 0 Then
                    Item = Item & " "
                End If
            End If
            k = 1
            If hang = 2 Then
                If chiso = 1 Then
                    k = 0
                ElseIf chiso = 0 Then
                    k = 2
                End If
            End If
            ketqua = Item
        End If

        CS_proMangmoth = ketqua

    End Function
End Module

Public Class JS_Word
    Property Data As DataTable
    Property DocFile As String

    ''' <summary>
    ''' Starts Word through late-bound COM and opens DocFile for editing. The returned object is
    ''' untyped.
    ''' </summary>
    Private Function OpenWord()
        Dim objWord
        objWord = CreateObject("Word.Application")
        Try
            With objWord.Documents
                .Open(FileName:=DocFile, ConfirmConversions:=False, ReadOnly:=False, AddToRecentFiles:=False, PasswordDocument:="", PasswordTemplate:="", Revert:=False, WritePasswordDocument:="", WritePasswordTemplate:="", Format:=0, XMLTransform:="")
            End With
        Catch
            ' Quitting on an open failure keeps the started Word process from staying behind
            ' before the error is rethrown.
            objWord.Quit()
            Throw
        End Try
        Return objWord
    End Function
    Public Function WordWrite() As String
        ' Any failure shows the message and still makes Word visible. The result stays "" unless
        ' the save already finished.
        On Error GoTo ErrTran
        WordWrite = ""
        '-------
        Dim oW As Object = OpenWord()
        With oW
            .ActiveWindow.Selection.Find.ClearFormatting()
            .ActiveWindow.Selection.Find.Replacement.ClearFormatting()
            '---
            If Data.Rows.Count > 0 Then
                ' Columns are replaced in order without whole-word matching. A placeholder that is
                ' a prefix of another, like "@Name" before "@NameFull", would alter the longer one
                ' first.
                For i As Integer = 0 To Data.Columns.Count - 1
                    With .ActiveWindow.Selection.Find
                        .Text = "@" & Data.Columns(i).ColumnName
                        .Replacement.Text = JS_Funs.JS_IsNull(Data.Rows(0)(i), "")
                        .Forward = True
                        ' Wrap 1 and Replace:=2 are Word's wdFindContinue and wdReplaceAll, so
                        ' each placeholder is replaced everywhere in the document.
                        .Wrap = 1
                        .Format = False
                        .MatchCase = False
                        .MatchWholeWord = False
                        .MatchWildcards = False
                        .MatchSoundsLike = False
                        .MatchAllWordForms = False
                    End With
                    .ActiveWindow.Selection.Find.Execute(Replace:=2)
                Next
            End If
            '---
            Dim oINfile As New System.IO.FileInfo(DocFile)
            ' The filled copy goes to the user's Templates folder under the same file name. The
            ' edits are saved only under that new path.
            Dim Docfile2 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)
            Docfile2 = Docfile2 & "\" & oINfile.Name
            oINfile = Nothing
            oINfile = New System.IO.FileInfo(Docfile2)
            ' An existing file with that name is deleted first, so SaveAs does not meet an
            ' existing file.
            If SVR.Libs.JS_FileExists(Docfile2) = True Then oINfile.Delete()
            .ActiveDocument.SaveAs(Filename:=Docfile2)

            WordWrite = Docfile2
        End With
Done:
        ' Word is left running and visible with the saved copy open. The document is not closed
        ' here.
        If oW IsNot Nothing Then oW.Visible = True
        oW = Nothing
        Exit Function
ErrTran:
        JS_Funs.JS_MsgBox(Err.Description, MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
        GoTo Done
    End Function
End Class
