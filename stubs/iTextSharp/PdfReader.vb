' Stand-in for iTextSharp's PDF signing, written from its callers: reads a PDF's cross-references
' (tables and streams, following /Prev), its trailer and its page tree, as much as an update needs.
' Objects are Dictionary(Of String, Object) (keys without their slash), List(Of Object), PdfRef,
' and, for everything else, the token's text as the file writes it ("/Name", "12", "(text)").
Imports System.IO
Imports System.IO.Compression
Imports System.Text

Namespace iTextSharp.text.pdf
    Friend Class PdfRef
        Public ReadOnly Num, Gen As Integer

        Public Sub New(num As Integer, gen As Integer)
            Me.Num = num : Me.Gen = gen
        End Sub
    End Class

    ''' <summary>Reads PDF objects from a string that holds one byte a character.</summary>
    Friend Class PdfLexer
        Public ReadOnly S As String
        Public Pos As Integer

        Public Sub New(s As String, pos As Integer)
            Me.S = s : Me.Pos = pos
        End Sub

        Public Shared Function IsSpace(c As Char) As Boolean
            Return c = " "c OrElse c = ControlChars.Cr OrElse c = ControlChars.Lf OrElse c = ControlChars.Tab OrElse c = ControlChars.FormFeed OrElse c = ChrW(0)
        End Function

        Public Sub SkipSpace()
            Do While Pos < S.Length
                If S(Pos) = "%"c Then
                    Do While Pos < S.Length AndAlso S(Pos) <> ControlChars.Cr AndAlso S(Pos) <> ControlChars.Lf
                        Pos += 1
                    Loop
                ElseIf IsSpace(S(Pos)) Then
                    Pos += 1
                Else
                    Exit Do
                End If
            Loop
        End Sub

        ''' <summary>A keyword, number or name; empty at a delimiter.</summary>
        Public Function Token() As String
            SkipSpace()
            Dim start = Pos
            If Pos < S.Length AndAlso S(Pos) = "/"c Then Pos += 1
            Do While Pos < S.Length AndAlso Not IsSpace(S(Pos)) AndAlso "()<>[]{}/%".IndexOf(S(Pos)) < 0
                Pos += 1
            Loop
            Return S.Substring(start, Pos - start)
        End Function

        Public Function ReadObject() As Object
            SkipSpace()
            If Pos >= S.Length Then Throw New IOException("The PDF ends inside an object.")
            Dim start = Pos
            Select Case S(Pos)
                Case "<"c
                    If Pos + 1 < S.Length AndAlso S(Pos + 1) = "<"c Then
                        Pos += 2
                        Dim d As New Dictionary(Of String, Object)
                        Do
                            SkipSpace()
                            If String.CompareOrdinal(S, Pos, ">>", 0, 2) = 0 Then Pos += 2 : Return d
                            Dim key = Token()
                            If Not key.StartsWith("/") Then Throw New IOException("Bad dictionary key in the PDF at " & Pos & ".")
                            d(key.Substring(1)) = ReadObject()
                        Loop
                    End If
                    Pos = S.IndexOf(">"c, Pos) + 1
                Case "["c
                    Pos += 1
                    Dim a As New List(Of Object)
                    Do
                        SkipSpace()
                        If S(Pos) = "]"c Then Pos += 1 : Return a
                        a.Add(ReadObject())
                    Loop
                Case "("c
                    Dim depth = 0
                    Do
                        If S(Pos) = "\"c Then
                            Pos += 1
                        ElseIf S(Pos) = "("c Then
                            depth += 1
                        ElseIf S(Pos) = ")"c Then
                            depth -= 1
                        End If
                        Pos += 1
                    Loop Until depth = 0
                Case Else
                    Dim t = Token()
                    If t = "" Then Throw New IOException("Unexpected '" & S(Pos) & "' in the PDF at " & Pos & ".")
                    If IsInteger(t) Then
                        Dim back = Pos
                        Dim g = Token()
                        If IsInteger(g) AndAlso Token() = "R" Then Return New PdfRef(CInt(t), CInt(g))
                        Pos = back
                    End If
                    Return t
            End Select
            Return S.Substring(start, Pos - start)
        End Function

        Private Shared Function IsInteger(t As String) As Boolean
            Return t.Length > 0 AndAlso t.All(AddressOf Char.IsDigit)
        End Function
    End Class

    Public Class PdfReader
        Friend Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
        ''' <summary>The file, one byte a character.</summary>
        Friend ReadOnly Data As String
        Friend ReadOnly Trailer As Dictionary(Of String, Object)
        Friend ReadOnly LastXref As Integer
        Friend ReadOnly XrefIsStream As Boolean
        Friend ReadOnly Pages As New List(Of PdfRef)
        ''' <summary>Each object's newest entry: {type (0 free, 1 at an offset, 2 in an object stream), offset or stream, generation or index}.</summary>
        Private ReadOnly Entries As New Dictionary(Of Integer, Long())
        Private ReadOnly ObjectStreams As New Dictionary(Of Integer, Tuple(Of Dictionary(Of String, Object), String))

        Public Sub New(filename As String)
            Data = Latin1.GetString(File.ReadAllBytes(filename))
            Dim at = Data.LastIndexOf("startxref", StringComparison.Ordinal)
            ' The file must begin with %PDF- in this stub, while iTextSharp looks for that header
            ' anywhere in the first 1024 bytes.
            If Not Data.StartsWith("%PDF-", StringComparison.Ordinal) OrElse at < 0 Then Throw New IOException("Not a PDF file, or its end is missing: " & filename)
            LastXref = CInt(New PdfLexer(Data, at + 9).Token())
            Dim offset = LastXref, seen As New HashSet(Of Integer)
            Do While offset >= 0 AndAlso seen.Add(offset)
                Dim section = ReadXref(offset)
                If Trailer Is Nothing Then Trailer = section
                If section.ContainsKey("XRefStm") Then ReadXref(CInt(section("XRefStm")))
                offset = If(section.ContainsKey("Prev"), CInt(section("Prev")), -1)
            Loop
            XrefIsStream = Equals(Item(Trailer, "Type"), "/XRef")
            ' An encrypted file always throws in this stub; iTextSharp's PdfReader opens one that
            ' an empty user password decrypts and throws only when it cannot decrypt it.
            If Trailer.ContainsKey("Encrypt") Then Throw New NotSupportedException("The PDF is encrypted: it can't be signed here.")
            CollectPages(Item(Dict(Trailer("Root")), "Pages"), New HashSet(Of Integer))
        End Sub

        ''' <summary>The file was read whole when the reader was made, so there is nothing to release.</summary>
        Public Sub Close()
        End Sub

        Public ReadOnly Property NumberOfPages As Integer
            Get
                Return Pages.Count
            End Get
        End Property

        ''' <summary>Reads one cross-reference section, table or stream, and returns its trailer.</summary>
        Private Function ReadXref(offset As Integer) As Dictionary(Of String, Object)
            Dim lx As New PdfLexer(Data, offset)
            If lx.Token() = "xref" Then
                Do
                    Dim t = lx.Token()
                    If t = "trailer" Then Return CType(lx.ReadObject(), Dictionary(Of String, Object))
                    Dim first = CInt(t), count = CInt(lx.Token())
                    For n = first To first + count - 1
                        Dim off = CLng(lx.Token()), gen = CLng(lx.Token())
                        Dim kind = If(lx.Token() = "n", 1L, 0L)
                        If Not Entries.ContainsKey(n) Then Entries(n) = {kind, off, gen}
                    Next
                Loop
            End If
            lx.Pos = offset
            lx.Token() : lx.Token() : lx.Token()
            Dim d = TryCast(lx.ReadObject(), Dictionary(Of String, Object))
            ' A damaged or missing cross-reference ends the read here with an IOException;
            ' iTextSharp's PdfReader instead rebuilds the cross-references by scanning the file
            ' for objects.
            If d Is Nothing OrElse Not Equals(Item(d, "Type"), "/XRef") Then Throw New IOException("No cross-reference at offset " & offset & " of the PDF.")
            Dim rows = StreamData(d, lx)
            Dim w = CType(d("W"), List(Of Object)).Select(Function(x) CInt(x)).ToArray()
            Dim index = If(d.ContainsKey("Index"), CType(d("Index"), List(Of Object)).Select(Function(x) CInt(x)).ToList(), New List(Of Integer) From {0, CInt(d("Size"))})
            Dim p = 0
            For i = 0 To index.Count - 1 Step 2
                For n = index(i) To index(i) + index(i + 1) - 1
                    Dim f(2) As Long
                    For k = 0 To 2
                        For b = 1 To w(k)
                            f(k) = f(k) * 256 + AscW(rows(p)) : p += 1
                        Next
                    Next
                    If w(0) = 0 Then f(0) = 1
                    If Not Entries.ContainsKey(n) Then Entries(n) = f
                Next
            Next
            Return d
        End Function

        ''' <summary>The decoded data of the stream whose dictionary the lexer has just read.</summary>
        Private Function StreamData(d As Dictionary(Of String, Object), lx As PdfLexer) As String
            If lx.Token() <> "stream" Then Throw New IOException("A stream was expected in the PDF at " & lx.Pos & ".")
            If lx.S(lx.Pos) = ControlChars.Cr Then lx.Pos += 1
            If lx.S(lx.Pos) = ControlChars.Lf Then lx.Pos += 1
            Dim raw = lx.S.Substring(lx.Pos, CInt(Resolve(d("Length"))))
            Dim filter = Resolve(Item(d, "Filter"))
            Dim list = If(TryCast(filter, List(Of Object)), If(filter Is Nothing, New List(Of Object), New List(Of Object) From {filter}))
            If list.Count = 0 Then Return raw
            ' Only a lone FlateDecode filter is decoded in this stub; iTextSharp also decodes
            ' ASCIIHexDecode, ASCII85Decode, LZWDecode and RunLengthDecode, and chains of filters.
            If list.Count > 1 OrElse Not Equals(list(0), "/FlateDecode") Then Throw New NotSupportedException("PDF stream filter not supported: " & String.Join(" ", list))
            Dim bytes As Byte()
            Using input As New MemoryStream(Latin1.GetBytes(raw), 2, raw.Length - 2), z As New DeflateStream(input, CompressionMode.Decompress), output As New MemoryStream
                z.CopyTo(output)
                bytes = output.ToArray()
            End Using
            Dim parms = Resolve(Item(d, "DecodeParms"))
            If TypeOf parms Is List(Of Object) Then parms = Resolve(CType(parms, List(Of Object))(0))
            Dim pd = If(TryCast(parms, Dictionary(Of String, Object)), New Dictionary(Of String, Object))
            Dim predictor = CInt(If(Item(pd, "Predictor"), "1"))
            If predictor = 1 Then Return Latin1.GetString(bytes)
            If predictor < 10 Then Throw New NotSupportedException("PDF predictor not supported: " & predictor)
            ' PNG rows: a filter byte, then the row; one byte a sample, as cross-reference and object streams have them.
            Dim cols = CInt(If(Item(pd, "Columns"), "1"))
            Dim result As New List(Of Byte), prev(cols - 1) As Byte
            For r = 0 To bytes.Length - cols - 1 Step cols + 1
                Dim row(cols - 1) As Byte
                For i = 0 To cols - 1
                    Dim x As Integer = bytes(r + 1 + i), a As Integer = If(i > 0, row(i - 1), 0), b As Integer = prev(i), c As Integer = If(i > 0, prev(i - 1), 0)
                    Select Case bytes(r)
                        Case 1 : x += a
                        Case 2 : x += b
                        Case 3 : x += (a + b) \ 2
                        Case 4
                            Dim pa = Math.Abs(b - c), pb = Math.Abs(a - c), pc = Math.Abs(a + b - 2 * c)
                            x += If(pa <= pb AndAlso pa <= pc, a, If(pb <= pc, b, c))
                    End Select
                    row(i) = CByte(x And 255)
                Next
                result.AddRange(row)
                prev = row
            Next
            Return Latin1.GetString(result.ToArray())
        End Function

        ''' <summary>The object of that number, read afresh (so the caller may change it), or Nothing.</summary>
        Friend Function GetObject(num As Integer) As Object
            Dim e As Long() = Nothing
            If Not Entries.TryGetValue(num, e) OrElse e(0) = 0 Then Return Nothing
            If e(0) = 1 Then
                Dim lx As New PdfLexer(Data, CInt(e(1)))
                lx.Token() : lx.Token() : lx.Token()
                Return lx.ReadObject()
            End If
            Dim stm As Tuple(Of Dictionary(Of String, Object), String) = Nothing
            If Not ObjectStreams.TryGetValue(CInt(e(1)), stm) Then
                Dim lx As New PdfLexer(Data, CInt(Entries(CInt(e(1)))(1)))
                lx.Token() : lx.Token() : lx.Token()
                Dim d = CType(lx.ReadObject(), Dictionary(Of String, Object))
                stm = Tuple.Create(d, StreamData(d, lx))
                ObjectStreams(CInt(e(1))) = stm
            End If
            Dim header As New PdfLexer(stm.Item2, 0)
            For i = 1 To CInt(stm.Item1("N"))
                Dim n = CInt(header.Token()), off = CInt(header.Token())
                If n = num Then Return New PdfLexer(stm.Item2, CInt(stm.Item1("First")) + off).ReadObject()
            Next
            Return Nothing
        End Function

        ''' <summary>The generation an update must give a new version of that object.</summary>
        Friend Function Generation(num As Integer) As Integer
            Dim e = Entries(num)
            Return If(e(0) = 1, CInt(e(2)), 0)
        End Function

        Friend Function Resolve(o As Object) As Object
            Dim r = TryCast(o, PdfRef)
            Return If(r Is Nothing, o, GetObject(r.Num))
        End Function

        ''' <summary>The value under that key, or Nothing (also where there is no dictionary).</summary>
        Friend Shared Function Item(d As Dictionary(Of String, Object), key As String) As Object
            Dim v As Object = Nothing
            If d IsNot Nothing Then d.TryGetValue(key, v)
            Return v
        End Function

        Friend Function Dict(o As Object) As Dictionary(Of String, Object)
            Return TryCast(Resolve(o), Dictionary(Of String, Object))
        End Function

        Private Sub CollectPages(node As Object, seen As HashSet(Of Integer))
            Dim r = TryCast(node, PdfRef), d = Dict(node)
            If r Is Nothing OrElse d Is Nothing Then Throw New IOException("The PDF's page tree is broken.")
            If Not seen.Add(r.Num) Then Return
            If d.ContainsKey("Kids") Then
                For Each kid In CType(Resolve(d("Kids")), List(Of Object))
                    CollectPages(kid, seen)
                Next
            Else
                Pages.Add(r)
            End If
        End Sub
    End Class
End Namespace
