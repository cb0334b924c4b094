' Stand-in for DevExpress XtraRichEdit: a rich edit control on a Windows Forms RichTextBox that holds the document's
' text; it loads RTF, .docx (its paragraphs' text) or plain text, replaces text, saves and prints.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.XtraRichEdit.API.Native

Namespace DevExpress.XtraRichEdit.API.Native
    <Flags>
    Public Enum SearchOptions
        None = 0
        CaseSensitive = 1
        WholeWord = 2
    End Enum

    Partial Public Class CharacterProperties
        Private ReadOnly _box As RichTextBox
        Friend Sub New(box As RichTextBox)
            _box = box
        End Sub
        Public Property FontName As String
            Get
                Return _box.Font.Name
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then Return
                _box.Font = New Font(value, _box.Font.Size, _box.Font.Style)
            End Set
        End Property
    End Class

    Partial Public Class Document
        Private ReadOnly _box As RichTextBox
        Friend Sub New(box As RichTextBox)
            _box = box
            DefaultCharacterProperties = New CharacterProperties(box)
        End Sub
        Public ReadOnly Property DefaultCharacterProperties As CharacterProperties
        Public Property Text As String
            Get
                Return _box.Text
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property

        ''' RTF is loaded as it is; a .docx gives its paragraphs' text; anything else is read as text.
        Public Sub LoadDocument(fileName As String, format As DocumentFormat)
            ' The format argument is ignored here and the kind of file is guessed from its first
            ' bytes instead, whereas DevExpress loads the file in the format that is passed to it.
            Dim bytes = File.ReadAllBytes(fileName)
            Dim head = System.Text.Encoding.ASCII.GetString(bytes, 0, Math.Min(5, bytes.Length))
            If head = "{\rtf" Then
                _box.LoadFile(fileName, RichTextBoxStreamType.RichText)
            ElseIf head.StartsWith("PK") Then
                _box.Text = DocxText(bytes)
            ElseIf bytes.Length >= 4 AndAlso bytes(0) = &HD0 AndAlso bytes(1) = &HCF AndAlso bytes(2) = &H11 AndAlso bytes(3) = &HE0 Then
                _box.Text = BinaryText(bytes)
            Else
                _box.Text = File.ReadAllText(fileName)
            End If
        End Sub

        Private Shared Function DocxText(bytes As Byte()) As String
            Using zip As New Compression.ZipArchive(New MemoryStream(bytes), Compression.ZipArchiveMode.Read)
                Dim entry = zip.GetEntry("word/document.xml")
                If entry Is Nothing Then Return ""
                Using s = entry.Open()
                    Dim doc = XDocument.Load(s)
                    Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
                    Return String.Join(vbCrLf, doc.Descendants(w + "p").Select(Function(p) String.Concat(p.Descendants(w + "t").Select(Function(t) t.Value))))
                End Using
            End Using
        End Function

        ''' A Word 97 file: the runs of readable UTF-16 text in it, one a line.
        Private Shared Function BinaryText(bytes As Byte()) As String
            Dim sb As New System.Text.StringBuilder, run As New System.Text.StringBuilder
            For i = 0 To bytes.Length - 2 Step 2
                Dim c = ChrW(bytes(i) Or (CInt(bytes(i + 1)) << 8))
                If Char.IsLetterOrDigit(c) OrElse Char.IsPunctuation(c) OrElse c = " "c OrElse Char.IsSymbol(c) Then
                    run.Append(c)
                Else
                    If run.Length >= 4 Then sb.AppendLine(run.ToString())
                    run.Clear()
                End If
            Next
            Return sb.ToString()
        End Function

        ''' Replaces every occurrence, keeping the formatting around it; returns how many were replaced.
        Public Function ReplaceAll(find As String, replaceWith As String, options As SearchOptions) As Integer
            If String.IsNullOrEmpty(find) Then Return 0
            Dim finds = RichTextBoxFinds.None
            If (options And SearchOptions.CaseSensitive) <> 0 Then finds = finds Or RichTextBoxFinds.MatchCase
            If (options And SearchOptions.WholeWord) <> 0 Then finds = finds Or RichTextBoxFinds.WholeWord
            Dim count = 0, start = 0
            Do While start <= _box.TextLength
                Dim at = _box.Find(find, start, finds)
                If at < 0 Then Exit Do
                _box.Select(at, find.Length)
                _box.SelectedText = If(replaceWith, "")
                start = at + If(replaceWith, "").Length
                count += 1
            Loop
            Return count
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit
    Public Enum DocumentFormat
        Undefined = 0
        PlainText = 1
        Rtf = 2
        Html = 3
        OpenXml = 4
        Doc = 5
    End Enum
    Public Enum RichEditRulerVisibility
        Auto = 0
        Visible = 1
        Hidden = 2
    End Enum
    Public Enum RichEditScrollbarVisibility
        Auto = 0
        Visible = 1
        Hidden = 2
    End Enum

    Partial Public Class DocumentSaveOptions
        Public Property DefaultFormat As DocumentFormat = DocumentFormat.Rtf
        Public Property CurrentFileName As String = ""
    End Class
    Partial Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility
    End Class
    Partial Public Class ScrollbarOptions
        Public Property Visibility As RichEditScrollbarVisibility
    End Class
    Partial Public Class RichEditControlOptions
        Public ReadOnly Property DocumentSaveOptions As New DocumentSaveOptions
        Public ReadOnly Property VerticalRuler As New RulerOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions
        Public ReadOnly Property VerticalScrollbar As New ScrollbarOptions
        Public ReadOnly Property HorizontalScrollbar As New ScrollbarOptions
    End Class

    Partial Public Class RichEditControl
        Inherits RichTextBox
        Implements ISupportInitialize
        Public Sub New()
            Document = New Document(Me)
        End Sub
        Public ReadOnly Property Document As Document
        Public ReadOnly Property Options As New RichEditControlOptions

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' Asks for a file name and saves the document there as RTF (or text for a .txt name).
        Public Sub SaveDocumentAs()
            Using dlg As New SaveFileDialog With {.Filter = "Rich Text (*.rtf;*.doc)|*.rtf;*.doc|Text (*.txt)|*.txt", .FileName = Options.DocumentSaveOptions.CurrentFileName}
                If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                ' A name ending in .doc gets RTF text here, whereas DevExpress writes the file in
                ' the format chosen in its dialog.
                File.WriteAllText(dlg.FileName, If(dlg.FileName.EndsWith(".txt", StringComparison.OrdinalIgnoreCase), Text, UnicodeRtf()))
                Options.DocumentSaveOptions.CurrentFileName = dlg.FileName
            End Using
        End Sub

        ''' The RTF with each letter past ASCII as \uN? (Mono writes \' and the letter's whole code in hex, which no reader takes).
        Private Function UnicodeRtf() As String
            Dim rtf = Me.Rtf, at = 0
            For Each c In Text
                If AscW(c) < 128 Then Continue For
                Dim esc = "\'" & Hex(AscW(c))
                at = rtf.IndexOf(esc, at, StringComparison.Ordinal)
                If at < 0 Then Exit For
                Dim u = "\u" & If(AscW(c) > 32767, AscW(c) - 65536, AscW(c)) & "?"
                rtf = rtf.Substring(0, at) & u & rtf.Substring(at + esc.Length)
                at += u.Length
            Next
            Return rtf
        End Function

        ''' Prints the document's lines on the printer the user picks.
        Public Sub ShowPrintDialog()
            ' Only the plain lines are printed, all in the control's one font and with no wrapping
            ' of long lines, whereas DevExpress prints the formatted document.
            Dim doc As New Printing.PrintDocument
            Dim lines = Me.Lines, index = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          Dim y As Single = e.MarginBounds.Top
                                          Do While index < lines.Length AndAlso y < e.MarginBounds.Bottom
                                              e.Graphics.DrawString(lines(index), Font, Brushes.Black, e.MarginBounds.Left, y)
                                              y += Font.GetHeight(e.Graphics) : index += 1
                                          Loop
                                          e.HasMorePages = index < lines.Length
                                      End Sub
            Using dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then doc.Print()
            End Using
        End Sub
    End Class
End Namespace
