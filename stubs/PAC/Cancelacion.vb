' Stand-in for the PAC's cancellation web service (the proxy clsFactura.TCancelacion.Cancelacion
' that 059 calls), a server that can't be had here. It checks the request it is sent, on this
' machine: a Cancelacion element with the issuer's RFC, key and certificate, and Folio elements
' with a UUID, the receiver's RFC and a reason among the published ones (01 to 04; 01 needs the
' substitute folio). A valid request answers esValido="true" with, per folio, Estatus 201 (the
' cancellation request was accepted), the request time and the cancellation type; an invalid one
' answers esValido="false" with the errors. It keeps no record of which UUIDs were stamped.
Imports System.Xml

Namespace clsFactura.TCancelacion
    Public Class Cancelacion
        Public Function CancelarComprobante(ByVal XmlSolicitud As String, ByVal Usuario As String, ByVal Clave As String) As XmlNode
            Dim Respuesta As New XmlDocument
            Dim Raiz As XmlElement = Respuesta.CreateElement("Respuesta")
            Respuesta.AppendChild(Raiz)
            Dim Errores As New List(Of String())
            Dim Folios As New List(Of XmlElement)
            Try
                Dim Solicitud As New XmlDocument
                Solicitud.LoadXml(XmlSolicitud)
                Dim Cancelacion As XmlElement = Solicitud.DocumentElement
                For Each Atributo In {"rfcEmisor", "llaveCertificado", "certificado"}
                    If Cancelacion.GetAttribute(Atributo).Trim = "" Then Errores.Add({"302", "Falta el atributo " & Atributo})
                Next
                For Each Folio As XmlElement In Cancelacion.SelectNodes("//Folio")
                    Dim UUID As Guid
                    Dim Motivo As String = Folio.GetAttribute("motivo")
                    If Not Guid.TryParse(Folio.GetAttribute("UUID"), UUID) Then Errores.Add({"205", "UUID no valido: " & Folio.GetAttribute("UUID")})
                    If Folio.GetAttribute("rfcReceptor").Trim = "" Then Errores.Add({"302", "Falta el atributo rfcReceptor"})
                    If Not {"01", "02", "03", "04"}.Contains(Motivo) Then Errores.Add({"310", "Motivo de cancelacion no valido: " & Motivo})
                    If Motivo = "01" And Folio.GetAttribute("folioSustitucion").Trim = "" Then Errores.Add({"311", "El motivo 01 requiere el folio de sustitucion"})
                    Folios.Add(Folio)
                Next
                If Folios.Count = 0 Then Errores.Add({"301", "La solicitud no tiene folios"})
            Catch ex As Exception
                Errores.Add({"301", "XML mal formado: " & ex.Message})
            End Try
            Raiz.SetAttribute("esValido", (Errores.Count = 0).ToString.ToLower)
            If Errores.Count > 0 Then
                For Each e In Errores
                    Dim Nodo = Respuesta.CreateElement("Error")
                    Nodo.SetAttribute("codigo", e(0))
                    Nodo.SetAttribute("mensaje", e(1))
                    Raiz.AppendChild(Nodo)
                Next
                Return Raiz
            End If
            For Each Folio In Folios
                Dim Nodo = Respuesta.CreateElement("Folio")
                Nodo.SetAttribute("UUID", Folio.GetAttribute("UUID").ToUpper)
                Nodo.SetAttribute("Estatus", "201")
                Nodo.SetAttribute("Fecha", Now.ToString("yyyy-MM-ddTHH:mm:ss"))
                Nodo.SetAttribute("tipoCancelacion", "Sin aceptacion")
                Raiz.AppendChild(Nodo)
            Next
            Return Raiz
        End Function
    End Class
End Namespace
