' Stand-in for iTextSharp's PDF signing, written from its callers: a certificate's private key signs
' the PDF with a detached CMS (PKCS#7) signature, made by SignedCms.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates

Namespace iTextSharp.text.pdf.security
    Public Enum CryptoStandard
        CMS
    End Enum

    Public Interface IExternalSignature
        ''' <summary>The detached CMS signature of content, carrying the certificates of chain.</summary>
        Function Sign(content As Byte(), chain As IEnumerable(Of X509Certificate2)) As Byte()
    End Interface

    ''' <summary>Signs with the private key of a certificate, digesting with the named hash ("SHA-256", "SHA-1"...).</summary>
    Public Class X509Certificate2Signature
        Implements IExternalSignature
        Private ReadOnly Certificate As X509Certificate2
        Private ReadOnly DigestOid As String

        Public Sub New(certificate As X509Certificate2, hashAlgorithm As String)
            If Not certificate.HasPrivateKey Then Throw New ArgumentException("The certificate has no private key.")
            Me.Certificate = certificate
            DigestOid = CryptoConfig.MapNameToOID(hashAlgorithm.Replace("-", ""))
            If DigestOid Is Nothing Then Throw New ArgumentException("Unknown hash algorithm: " & hashAlgorithm)
        End Sub

        Public Function Sign(content As Byte(), chain As IEnumerable(Of X509Certificate2)) As Byte() Implements IExternalSignature.Sign
            Dim cms As New SignedCms(New ContentInfo(content), True)
            Dim signer As New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, Certificate) With {
                .DigestAlgorithm = New Oid(DigestOid), .IncludeOption = X509IncludeOption.None}
            signer.Certificates.AddRange(chain.ToArray())
            signer.SignedAttributes.Add(New Pkcs9SigningTime(Date.Now))
            ' Not silent: a key on a token may ask for its PIN.
            cms.ComputeSignature(signer, False)
            Return cms.Encode()
        End Function
    End Class

    Public Class MakeSignature
        ''' <summary>
        ''' Signs the appearance's PDF into its stamper's output, which it closes. No revocation data
        ''' or timestamp is taken; estimatedSize 0 reserves 8192 bytes for the signature.
        ''' </summary>
        Public Shared Sub SignDetached(sap As PdfSignatureAppearance, externalSignature As IExternalSignature, chain As ICollection(Of Org.BouncyCastle.X509.X509Certificate),
                                       crlList As Object, ocspClient As Object, tsaClient As Object, estimatedSize As Integer, sigtype As CryptoStandard)
            If crlList IsNot Nothing OrElse ocspClient IsNot Nothing OrElse tsaClient IsNot Nothing Then Throw New NotSupportedException("Revocation data and timestamps are not supported.")
            Dim certs = chain.Select(Function(c) New X509Certificate2(c.GetEncoded())).ToList()
            sap.Stamper.Close(Function(content) externalSignature.Sign(content, certs), If(estimatedSize = 0, 8192, estimatedSize),
                              certs(0).GetNameInfo(X509NameType.SimpleName, False))
        End Sub
    End Class
End Namespace
