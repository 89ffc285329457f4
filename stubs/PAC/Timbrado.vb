' Stand-in for the PAC's stamping web service (the proxy clsFactura.TimbradoFEProduccion.wsTimbrado
' that 059 calls), a server that can't be had here. It stamps the sealed CFDI it is sent, on this
' machine: the document must be a cfdi:Comprobante carrying its seal, certificate number and
' certificate, else it answers esValido="false" with the errors. A valid one gets a
' tfd:TimbreFiscalDigital with a new UUID and the stamping time; SelloCFD is the document's seal,
' NoCertificadoSAT the document's certificate number, and SelloSAT the SHA-256 digest (Base64) of
' the stamp's chain: no SAT seal can be made here. RfcProvCertif is the setting AVI_PAC_RFC
' (default XAXX010101000, the generic RFC).
Imports System.Xml

Namespace clsFactura.TimbradoFEProduccion
    Public Class wsTimbrado
        Public Function obtenerTimbrado(ByVal XmlComprobante As String, ByVal Usuario As String, ByVal Clave As String) As XmlNode
            Dim Respuesta As New XmlDocument
            Dim Raiz As XmlElement = Respuesta.CreateElement("Respuesta")
            Respuesta.AppendChild(Raiz)
            Dim Errores As New List(Of String)
            Dim Comprobante As XmlElement = Nothing
            Try
                Dim Documento As New XmlDocument
                Documento.LoadXml(XmlComprobante)
                Comprobante = Documento.DocumentElement
                If Comprobante.LocalName <> "Comprobante" Then Errores.Add("301|El documento no es un CFDI")
            Catch ex As Exception
                Errores.Add("301|XML mal formado: " & ex.Message)
            End Try
            If Errores.Count = 0 Then
                For Each Atributo In {"Sello", "NoCertificado", "Certificado", "Total", "Fecha"}
                    If Comprobante.GetAttribute(Atributo).Trim = "" Then Errores.Add("302|Falta el atributo " & Atributo)
                Next
            End If
            Raiz.SetAttribute("esValido", (Errores.Count = 0).ToString.ToLower)
            If Errores.Count > 0 Then
                For Each Texto In Errores
                    Dim Nodo = Respuesta.CreateElement("Error")
                    Nodo.SetAttribute("codigo", Texto.Split("|"c)(0))
                    Nodo.SetAttribute("mensaje", Texto.Split("|"c)(1))
                    Raiz.AppendChild(Nodo)
                Next
                Return Raiz
            End If
            Const tfd As String = "http://www.sat.gob.mx/TimbreFiscalDigital"
            Dim Timbre = Respuesta.CreateElement("tfd", "TimbreFiscalDigital", tfd)
            Dim Rfc As String = Environment.GetEnvironmentVariable("AVI_PAC_RFC")
            If String.IsNullOrEmpty(Rfc) Then Rfc = "XAXX010101000"
            Dim Valores As New List(Of String()) From {
                {New String() {"Version", "1.1"}},
                {New String() {"UUID", Guid.NewGuid.ToString.ToUpper}},
                {New String() {"FechaTimbrado", Now.ToString("yyyy-MM-ddTHH:mm:ss")}},
                {New String() {"RfcProvCertif", Rfc}},
                {New String() {"SelloCFD", Comprobante.GetAttribute("Sello")}},
                {New String() {"NoCertificadoSAT", Comprobante.GetAttribute("NoCertificado")}}}
            Dim Cadena As String = "||" & String.Join("|", Valores.Select(Function(v) v(1))) & "||"
            Using Sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
                Valores.Add(New String() {"SelloSAT", Convert.ToBase64String(Sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Cadena)))})
            End Using
            For Each v In Valores
                Timbre.SetAttribute(v(0), v(1))
            Next
            Raiz.AppendChild(Timbre)
            Return Raiz
        End Function
    End Class
End Namespace
