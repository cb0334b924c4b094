' Stand-in for iTextSharp's PDF signing, written from its callers: the stamper appends to the PDF
' that the reader read an incremental update with a signature field on a page, its appearance, and
' a /Sig dictionary whose /Contents holds the CMS signature of the rest of the file.
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace iTextSharp.text.pdf
    ''' <summary>One of the standard Type 1 fonts, named as PDF names it (Courier, Helvetica...).</summary>
    Public Class BaseFont
        Friend ReadOnly Name As String

        Private Sub New(name As String)
            Me.Name = name
        End Sub

        ''' <summary>The text is written in WinAnsiEncoding whatever the encoding; the font is never embedded.</summary>
        Public Shared Function CreateFont(name As String, encoding As String, embedded As Boolean) As BaseFont
            ' Any name is accepted and nothing is loaded, where iTextSharp's CreateFont throws for
            ' a font it cannot find.
            Return New BaseFont(name)
        End Function
    End Class

    Public Class PdfSignatureAppearance
        Public Enum RenderingMode
            DESCRIPTION
        End Enum

        ''' <summary>
        ''' Acro6Layers, ReasonCaption, LocationCaption and SignatureRenderingMode are stored but
        ''' never read in this stub, which draws only Layer2Text; iTextSharp uses them when it
        ''' builds the appearance.
        ''' </summary>
        Public Property Acro6Layers As Boolean
        Public Property Layer2Font As Font
        Public Property Layer2Text As String
        Public Property ReasonCaption As String
        Public Property Reason As String
        Public Property LocationCaption As String
        Public Property SignatureRenderingMode As RenderingMode
        Friend Stamper As PdfStamper
        Friend Rect As Rectangle
        Friend Page As Integer
        Friend FieldName As String

        ''' <summary>
        ''' A field name that the form already has is used as given in this stub; iTextSharp's
        ''' SetVisibleSignature throws an ArgumentException for a name that exists.
        ''' </summary>
        Public Sub SetVisibleSignature(pageRect As Rectangle, page As Integer, fieldName As String)
            Rect = New Rectangle(Math.Min(pageRect.Llx, pageRect.Urx), Math.Min(pageRect.Lly, pageRect.Ury), Math.Max(pageRect.Llx, pageRect.Urx), Math.Max(pageRect.Lly, pageRect.Ury))
            Me.Page = page
            Me.FieldName = fieldName
        End Sub

        ''' <summary>The content of the widget's appearance: Layer2Text in font /F1, wrapped to the box.</summary>
        Friend Function Content() As String
            Dim w = Rect.Urx - Rect.Llx, h = Rect.Ury - Rect.Lly
            ' Without a font, or with a size of zero or less, this stub uses 12 points, while
            ' iTextSharp fits the text size to the box.
            Dim size = If(Layer2Font IsNot Nothing AndAlso Layer2Font.Size > 0, Layer2Font.Size, 12)
            ' Courier's glyphs are 0.6 em wide; other fonts are narrower on average.
            Dim width = Math.Max(1, CInt(Math.Floor((w - 4) / (size * 0.6))))
            Dim sb As New StringBuilder($"q 0 0 {Num(w)} {Num(h)} re W n BT /F1 {Num(size)} Tf {Num(size * 1.15F)} TL 2 {Num(h - size - 1)} Td")
            For Each paragraph In If(Layer2Text, "").Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
                Do
                    Dim cut = paragraph.Length
                    If cut > width Then
                        cut = paragraph.LastIndexOf(" "c, width)
                        If cut <= 0 Then cut = width
                    End If
                    sb.Append(" " & PdfString(paragraph.Substring(0, cut)) & " Tj T*")
                    paragraph = paragraph.Substring(cut).TrimStart(" "c)
                Loop While paragraph <> ""
            Next
            Return sb.Append(" ET Q").ToString()
        End Function

        Friend Shared Function Num(v As Single) As String
            Return v.ToString("0.###", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A literal string; characters outside Latin-1 become '?'.</summary>
        Friend Shared Function PdfString(s As String) As String
            Dim sb As New StringBuilder("(")
            For Each c In s
                Select Case c
                    Case "\"c, "("c, ")"c : sb.Append("\"c).Append(c)
                    Case ControlChars.Cr : sb.Append("\r")
                    Case ControlChars.Lf : sb.Append("\n")
                    Case Else : sb.Append(If(AscW(c) > 255, "?"c, c))
                End Select
            Next
            Return sb.Append(")").ToString()
        End Function
    End Class

    Public Class PdfStamper
        Public ReadOnly Property Reader As PdfReader
        Public ReadOnly Property SignatureAppearance As New PdfSignatureAppearance
        Private ReadOnly Output As Stream
        Private ReadOnly Version As Char

        Private Sub New(reader As PdfReader, os As Stream, pdfVersion As Char)
            Me.Reader = reader
            Output = os
            Version = pdfVersion
            SignatureAppearance.Stamper = Me
        End Sub

        ''' <summary>A stamper that appends to the reader's file; a version character other than NUL sets the catalog's /Version to 1.x.</summary>
        Public Shared Function CreateSignature(reader As PdfReader, os As Stream, pdfVersion As Char) As PdfStamper
            ' This stub always appends an incremental update, while iTextSharp's three-argument
            ' CreateSignature writes the whole document anew rather than appending.
            Return New PdfStamper(reader, os, pdfVersion)
        End Function

        ''' <summary>
        ''' Writes the reader's file and the update to the output and closes it. sign gets the bytes
        ''' that /ByteRange covers and returns the DER signature, which must fit in reserve bytes.
        ''' </summary>
        Friend Sub Close(sign As Func(Of Byte(), Byte()), reserve As Integer, signerName As String)
            Dim r = Reader, sap = SignatureAppearance
            If sap.Rect Is Nothing OrElse sap.Page < 1 OrElse sap.Page > r.NumberOfPages Then Throw New ArgumentException("The signature has no place: page " & sap.Page & " of " & r.NumberOfPages & ".")
            Dim size = CInt(r.Trailer("Size"))
            Dim sigRef As New PdfRef(size, 0), widgetRef As New PdfRef(size + 1, 0), apRef As New PdfRef(size + 2, 0), fontRef As New PdfRef(size + 3, 0)
            Dim changed As New Dictionary(Of Integer, Object)

            Dim pageRef = r.Pages(sap.Page - 1), page = r.Dict(pageRef)
            AddToArray(page, "Annots", widgetRef, changed)
            changed(pageRef.Num) = page

            Dim rootRef = CType(r.Trailer("Root"), PdfRef), catalog = r.Dict(rootRef)
            Dim formRef = TryCast(PdfReader.Item(catalog, "AcroForm"), PdfRef)
            Dim form = If(r.Dict(PdfReader.Item(catalog, "AcroForm")), New Dictionary(Of String, Object))
            Dim names = New HashSet(Of String)(If(TryCast(r.Resolve(PdfReader.Item(form, "Fields")), List(Of Object)), New List(Of Object)).Select(Function(f) CStr(PdfReader.Item(r.Dict(f), "T"))))
            Dim name = sap.FieldName
            If name Is Nothing Then
                Dim n = 1
                Do While names.Contains($"(Signature{n})")
                    n += 1
                Loop
                name = "Signature" & n
            End If
            AddToArray(form, "Fields", widgetRef, changed)
            form("SigFlags") = "3"
            If formRef IsNot Nothing Then changed(formRef.Num) = form Else catalog("AcroForm") = form
            If Version <> ChrW(0) Then catalog("Version") = "/1." & Version
            changed(rootRef.Num) = catalog

            Dim n4 = Function(v As Single) PdfSignatureAppearance.Num(v)
            Dim rect = sap.Rect
            Dim widget As New Dictionary(Of String, Object) From {
                {"Type", "/Annot"}, {"Subtype", "/Widget"}, {"FT", "/Sig"}, {"T", PdfSignatureAppearance.PdfString(name)}, {"V", sigRef}, {"F", "132"},
                {"Rect", New List(Of Object) From {n4(rect.Llx), n4(rect.Lly), n4(rect.Urx), n4(rect.Ury)}}, {"P", pageRef},
                {"AP", New Dictionary(Of String, Object) From {{"N", apRef}}}}
            Dim content = sap.Content()
            Dim ap = $"<< /Type /XObject /Subtype /Form /BBox [0 0 {n4(rect.Urx - rect.Llx)} {n4(rect.Ury - rect.Lly)}] /Resources << /Font << /F1 {Write(fontRef)} >> >> /Length {content.Length} >>{vbLf}stream{vbLf}{content}{vbLf}endstream"
            Dim fontName = If(sap.Layer2Font?.BaseFont?.Name, "Helvetica")
            Dim fontDict = $"<< /Type /Font /Subtype /Type1 /BaseFont /{fontName} /Encoding /WinAnsiEncoding >>"
            Dim stamp = DateTimeOffset.Now
            Dim sig = $"<< /Type /Sig /Filter /Adobe.PPKLite /SubFilter /adbe.pkcs7.detached /Name {PdfSignatureAppearance.PdfString(signerName)}" &
                $" /M (D:{stamp:yyyyMMddHHmmss}{If(stamp.Offset < TimeSpan.Zero, "-", "+")}{stamp.Offset:hh}'{stamp.Offset:mm}')" &
                If(String.IsNullOrEmpty(sap.Reason), "", " /Reason " & PdfSignatureAppearance.PdfString(sap.Reason)) &
                $" /ByteRange [{String.Join(" ", Enumerable.Repeat(New String("0"c, 10), 4))}] /Contents <{New String("0"c, reserve * 2)}> >>"

            Dim out As New StringBuilder(r.Data)
            If Not r.Data.EndsWith(vbLf) AndAlso Not r.Data.EndsWith(vbCr) Then out.Append(vbLf)
            Dim offsets As New SortedDictionary(Of Integer, Integer())
            Dim put = Sub(num As Integer, gen As Integer, body As String)
                          offsets(num) = {out.Length, gen}
                          out.Append($"{num} {gen} obj{vbLf}{body}{vbLf}endobj{vbLf}")
                      End Sub
            put(sigRef.Num, 0, sig)
            Dim sigAt = offsets(sigRef.Num)(0)
            put(widgetRef.Num, 0, Write(widget))
            put(apRef.Num, 0, ap)
            put(fontRef.Num, 0, fontDict)
            For Each kv In changed
                put(kv.Key, r.Generation(kv.Key), Write(kv.Value))
            Next

            Dim trailer As New Dictionary(Of String, Object) From {{"Size", CStr(size + 4)}, {"Root", rootRef}, {"Prev", CStr(r.LastXref)}}
            ' Info and ID are copied unchanged; iTextSharp's stamper also writes a new
            ' modification date and producer into the document information.
            For Each key In {"Info", "ID"}
                If r.Trailer.ContainsKey(key) Then trailer(key) = r.Trailer(key)
            Next
            Dim xrefAt = out.Length
            If r.XrefIsStream Then
                ' A file with cross-reference streams gets one: uncompressed, rows of type 1, a 4-byte offset and a 2-byte generation.
                trailer("Size") = CStr(size + 5)
                offsets(size + 4) = {xrefAt, 0}
                Dim rows As New StringBuilder
                For Each kv In offsets
                    rows.Append(ChrW(1))
                    For shift = 24 To 0 Step -8
                        rows.Append(ChrW((kv.Value(0) >> shift) And 255))
                    Next
                    rows.Append(ChrW((kv.Value(1) >> 8) And 255)).Append(ChrW(kv.Value(1) And 255))
                Next
                trailer("Type") = "/XRef"
                trailer("W") = New List(Of Object) From {"1", "4", "2"}
                trailer("Index") = Runs(offsets.Keys).SelectMany(Function(x) {CStr(x(0)), CStr(x(1))}).Cast(Of Object).ToList()
                trailer("Length") = CStr(rows.Length)
                out.Append($"{size + 4} 0 obj{vbLf}{Write(trailer)}{vbLf}stream{vbLf}{rows}{vbLf}endstream{vbLf}endobj{vbLf}")
            Else
                out.Append("xref" & vbLf)
                For Each run In Runs(offsets.Keys)
                    out.Append($"{run(0)} {run(1)}{vbLf}")
                    For num = run(0) To run(0) + run(1) - 1
                        out.Append($"{offsets(num)(0):D10} {offsets(num)(1):D5} n{vbCrLf}")
                    Next
                Next
                out.Append("trailer" & vbLf & Write(trailer) & vbLf)
            End If
            out.Append($"startxref{vbLf}{xrefAt}{vbLf}%%EOF{vbLf}")

            ' The byte range is all but the /Contents string, its angle brackets included.
            Dim text = out.ToString()
            Dim rangeAt = text.IndexOf("/ByteRange [", sigAt, StringComparison.Ordinal) + 12
            Dim contentsAt = text.IndexOf("/Contents <", sigAt, StringComparison.Ordinal) + 10
            Dim contentsEnd = contentsAt + reserve * 2 + 2
            Dim range = String.Join(" ", {0, contentsAt, contentsEnd, text.Length - contentsEnd}.Select(Function(v) v.ToString("D10")))
            Dim bytes = PdfReader.Latin1.GetBytes(text.Substring(0, rangeAt) & range & text.Substring(rangeAt + range.Length))
            Dim signed(bytes.Length - (contentsEnd - contentsAt) - 1) As Byte
            Array.Copy(bytes, signed, contentsAt)
            Array.Copy(bytes, contentsEnd, signed, contentsAt, bytes.Length - contentsEnd)
            Dim signature = sign(signed)
            If signature.Length > reserve Then Throw New IOException($"The signature takes {signature.Length} bytes, more than the {reserve} reserved.")
            Dim hex = Encoding.ASCII.GetBytes(BitConverter.ToString(signature).Replace("-", ""))
            Array.Copy(hex, 0, bytes, contentsAt + 1, hex.Length)
            Output.Write(bytes, 0, bytes.Length)
            Output.Close()
        End Sub

        ''' <summary>Adds item to the array under key; an array that is an object of its own is rewritten as that object.</summary>
        Private Sub AddToArray(d As Dictionary(Of String, Object), key As String, item As Object, changed As Dictionary(Of Integer, Object))
            Dim ref = TryCast(PdfReader.Item(d, key), PdfRef)
            Dim list = If(TryCast(Reader.Resolve(PdfReader.Item(d, key)), List(Of Object)), New List(Of Object))
            list.Add(item)
            If ref IsNot Nothing AndAlso Reader.Resolve(ref) IsNot Nothing Then changed(ref.Num) = list Else d(key) = list
        End Sub

        ''' <summary>The runs of consecutive numbers, as {first, count}.</summary>
        Private Shared Function Runs(nums As IEnumerable(Of Integer)) As List(Of Integer())
            Dim result As New List(Of Integer())
            For Each n In nums
                If result.Count > 0 AndAlso result.Last()(0) + result.Last()(1) = n Then result.Last()(1) += 1 Else result.Add({n, 1})
            Next
            Return result
        End Function

        Private Shared Function Write(o As Object) As String
            If TypeOf o Is PdfRef Then Return $"{CType(o, PdfRef).Num} {CType(o, PdfRef).Gen} R"
            If TypeOf o Is List(Of Object) Then Return "[" & String.Join(" ", CType(o, List(Of Object)).Select(AddressOf Write)) & "]"
            If TypeOf o Is Dictionary(Of String, Object) Then Return "<<" & String.Concat(CType(o, Dictionary(Of String, Object)).Select(Function(kv) $" /{kv.Key} {Write(kv.Value)}")) & " >>"
            Return If(o Is Nothing, "null", CStr(o))
        End Function
    End Class
End Namespace
