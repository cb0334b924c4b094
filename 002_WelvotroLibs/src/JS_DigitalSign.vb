' Signs a PDF with a certificate whose RSA key sits on a hardware token in the current user's
' store. USBToken runs the flow. GetCertInfo records the provider and container names of the first
' readable hardware key, and USBToken opens that container with PinCode. It then finds the
' certificate whose key matches both names and passes it to SignWithThisCert. That method reads
' PdfFileName1 and writes a copy with a visible detached CMS signature to PdfFileName2. Signer,
' PinCode and both file names must be set before USBToken is called.
Option Compare Text
Imports System.Security.AccessControl
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Drawing.Printing
Imports System.Security
Public Class JS_DigitalSign
    Public Property PdfFileName1 As String
    Public Property PdfFileName2 As String
    Public Property Signer As String
    Public Property PinCode As String
    Public Property ProviderName As String
    Public Property KeyContainerName As String
    Public Function USBToken() As Boolean
        If GetCertInfo() = False Then
            JS_Funs.JS_MsgBox("USB Token not found", MsgBoxStyle.Information, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
            Return False
        End If
        ' GetCertInfo must have filled in both token names.
        If String.IsNullOrEmpty(PinCode) = False AndAlso ProviderName <> "" AndAlso KeyContainerName <> "" Then
            ' Provider type 1 is the full RSA provider type, and the PIN goes in as the key
            ' password of the token container.
            Const PROV_RSA_FULL As Integer = 1
            Dim securePinCode As SecureString = GetSecurePin()
            Dim options As New CspParameters(PROV_RSA_FULL, ProviderName, KeyContainerName, New CryptoKeySecurity, securePinCode)

            Dim rsaProvider As RSACryptoServiceProvider
            Try
                ' Any failure while opening the container with these names and the PIN is shown to
                ' the user and ends the call with False.
                rsaProvider = New RSACryptoServiceProvider(options)
            Catch e As Exception
                JS_Funs.JS_MsgBox(e.Message, MsgBoxStyle.Information, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
                Return False
            End Try
            ' With only a location given, the store opened is the current user's personal store,
            ' the same one GetCertInfo scans.
            Dim store As New X509Store(StoreLocation.CurrentUser)
            store.Open(OpenFlags.ReadOnly)

            Dim certificate As X509Certificate2 = Nothing
            ' The store is scanned again for the certificate whose key sits in exactly the
            ' container GetCertInfo chose. String.Equals is ordinal, so this match stays
            ' case-sensitive even under Option Compare Text.
            For Each cert In store.Certificates
                If cert.HasPrivateKey Then
                    Dim rsaPrivateKey As RSACryptoServiceProvider = Nothing
                    Try
                        rsaPrivateKey = TryCast(cert.PrivateKey, RSACryptoServiceProvider)
                    Catch ex As Exception
                        'do nothing
                        ' may be inaccessible but we don't care if we can't even see it
                    End Try
                    If rsaPrivateKey IsNot Nothing AndAlso rsaPrivateKey.CspKeyContainerInfo.HardwareDevice Then
                        If rsaPrivateKey.CspKeyContainerInfo.UniqueKeyContainerName.Equals(KeyContainerName) AndAlso rsaPrivateKey.CspKeyContainerInfo.ProviderName.Equals(ProviderName) Then
                            certificate = cert
                            Exit For
                        End If
                    End If
                End If
            Next
            store.Close()
            If certificate Is Nothing Then
                ' The provider is disposed on both exits once it has been opened.
                rsaProvider.Dispose()
                JS_Funs.JS_MsgBox("USB Token not found", MsgBoxStyle.Information, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
                Return False
            End If
            Dim signed As Boolean = SignWithThisCert(certificate)
            rsaProvider.Dispose()
            ' When signing fails, no Return statement is reached, so the function ends with the
            ' Boolean default False.
            If signed = True Then
                Return True
            End If
        Else
            JS_Funs.JS_MsgBox("You must set PinCode", MsgBoxStyle.Information, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
            Return False

        End If
    End Function
    ''' <summary>
    ''' Stops at the first certificate whose private key reads as an RSA CSP key on a hardware
    ''' device and sets the token names from it; otherwise they keep their earlier values.
    ''' </summary>
    Public Function GetCertInfo() As Boolean
        Dim store As New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadOnly)

        For Each cert In store.Certificates
            If cert.HasPrivateKey Then
                Try
                    Dim rsaPrivateKey = TryCast(cert.PrivateKey, RSACryptoServiceProvider)
                    If rsaPrivateKey Is Nothing OrElse Not rsaPrivateKey.CspKeyContainerInfo.HardwareDevice Then Continue For
                    KeyContainerName = rsaPrivateKey.CspKeyContainerInfo.UniqueKeyContainerName
                    ProviderName = rsaPrivateKey.CspKeyContainerInfo.ProviderName
                Catch ex As Exception
                    'do nothing
                    ' may be inaccessible but we don't care if we can't even see it
                    Continue For
                End Try
                ' The store is closed on both return paths.
                store.Close()
                Return True
            End If
        Next
        store.Close()
        Return False
    End Function
    Private Function GetSecurePin() As SecureString
        Dim pwd As New SecureString
        ' PinCode must not be Nothing here; USBToken calls this only after checking that it is
        ' non-empty.
        For Each c As Char In PinCode.ToCharArray()
            pwd.AppendChar(c)
        Next
        Return pwd
    End Function
    Private Function UnicodeFont() As iTextSharp.text.Font
        ' Builds the 6-point Courier font for the signature text, using the Cp1250 encoding.
        Dim bf As iTextSharp.text.pdf.BaseFont = iTextSharp.text.pdf.BaseFont.CreateFont("Courier", "Cp1250", True)
        Return New iTextSharp.text.Font(bf, 6, iTextSharp.text.Font.NORMAL)
    End Function
    Private Function SignWithThisCert(ByVal cert As X509Certificate2) As Boolean
        Dim bRet As Boolean = False
        Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim os As IO.FileStream = Nothing
        Try
            Dim certParser As New Org.BouncyCastle.X509.X509CertificateParser
            ' The signature's chain holds only the signing certificate, converted to the
            ' BouncyCastle form that the iText signing call takes.
            Dim otherCertChain() = {certParser.ReadCertificate(cert.RawData)}
            'Key nay cua minh
            Dim externalSignature As iTextSharp.text.pdf.security.IExternalSignature = New iTextSharp.text.pdf.security.X509Certificate2Signature(cert, "SHA-256")

            ' The source file is only read; the output file is created, or overwritten if it
            ' already exists.
            reader = New iTextSharp.text.pdf.PdfReader(PdfFileName1)
            os = New IO.FileStream(PdfFileName2, IO.FileMode.Create)
            ' A null character as the version keeps the source PDF's version.
            Dim stamper As iTextSharp.text.pdf.PdfStamper = iTextSharp.text.pdf.PdfStamper.CreateSignature(reader, os, vbNullChar)

            Dim appearance As iTextSharp.text.pdf.PdfSignatureAppearance = stamper.SignatureAppearance
            With appearance
                .Acro6Layers = True 'Tổng thể là biến rán định hình dạng chữ kí được tạo ra
                .Layer2Font = UnicodeFont() 'Font mặc định
                .Layer2Text = "Signed by " & Signer
                .Layer2Text += vbNewLine 'Assume vbNewLine = chr(13) + chr(10)
                ' The format gives day/month/year, then the 24-hour time followed by the AM/PM
                ' designator.
                .Layer2Text += "Signed at " & Now.ToString("dd/MM/yyyy HH:mm tt")
                .ReasonCaption = ""
                .Reason = "" 'Ý nghĩa chữ ký
                .LocationCaption = ""
                ' DESCRIPTION mode draws only the Layer2Text lines, so the empty caption and
                ' reason strings add nothing to the box.
                .SignatureRenderingMode = iTextSharp.text.pdf.PdfSignatureAppearance.RenderingMode.DESCRIPTION
                'tạo hàm qui chữ ký
                .SetVisibleSignature(New iTextSharp.text.Rectangle(150, 0, 0, 50), stamper.Reader.NumberOfPages, Nothing) 'nằm cuối trang và cách lề phải 150
            End With
            ' The certificate's key signs a SHA-256 digest as detached CMS. No CRL, OCSP or
            ' timestamp is added, and a size of 0 leaves the reserved signature space to iText.
            iTextSharp.text.pdf.security.MakeSignature.SignDetached(appearance, externalSignature, otherCertChain, Nothing, Nothing, Nothing, 0, iTextSharp.text.pdf.security.CryptoStandard.CMS)
            bRet = True
        Catch ex As Exception
            ' On failure, the output stream and the reader are closed before the message is shown,
            ' and bRet stays False.
            If os IsNot Nothing Then os.Close()
            If reader IsNot Nothing Then reader.Close()
            JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.Information, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
        End Try
        Return bRet
    End Function

End Class
