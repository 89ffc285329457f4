' Stand-in for G3SOpenSSLKey.dll, the signing helper the invoice classes (059) call to read the
' issuer's private key. It does the real work with BouncyCastle (NuGet): a PEM private key
' (PKCS#1 "RSA PRIVATE KEY" or PKCS#8 "PRIVATE KEY"), with or without its line breaks, becomes
' the RSA key in the XML form RSACryptoServiceProvider.FromXmlString reads.
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security

Namespace G3SOpenSSLKey
    Public Class G3SOpenSSL
        Public Function DecodePEMKey(ByVal PEM As String) As String
            Dim Texto As String = System.Text.RegularExpressions.Regex.Replace(PEM, "-----[^-]+-----|\s", "")
            Dim Bytes As Byte() = Convert.FromBase64String(Texto)
            Dim Llave As RsaPrivateCrtKeyParameters
            If PEM.Contains("RSA PRIVATE KEY") Then
                Dim Rsa = RsaPrivateKeyStructure.GetInstance(Bytes)
                Llave = New RsaPrivateCrtKeyParameters(Rsa.Modulus, Rsa.PublicExponent, Rsa.PrivateExponent, Rsa.Prime1, Rsa.Prime2, Rsa.Exponent1, Rsa.Exponent2, Rsa.Coefficient)
            Else
                Llave = PrivateKeyFactory.CreateKey(Bytes)
            End If
            Using Proveedor As New System.Security.Cryptography.RSACryptoServiceProvider
                Proveedor.ImportParameters(DotNetUtilities.ToRSAParameters(Llave))
                Return Proveedor.ToXmlString(True)
            End Using
        End Function
    End Class
End Namespace
