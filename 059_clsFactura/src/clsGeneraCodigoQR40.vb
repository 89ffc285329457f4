Imports QRCoder

''' <summary>
''' The invoice's QR code: the SAT verification address with the invoice's UUID, issuer and
''' receiver RFC, total and the last eight characters of its seal, saved as a JPEG in RAU.
''' </summary>
Public Class clsGeneraCodigoQR40
    Public Sub GenerarQR(ByVal RAU As String, ByVal NombreArchivo As String, ByVal RfcEmisor As String, ByVal RfcReceptor As String,
                         ByVal Total As Double, ByVal UUID As String, ByVal Sello As String,
                         ByRef CodError As String, ByRef MsgError As String)
        Try
            Dim Texto As String = "https://verificacfdi.facturaelectronica.sat.gob.mx/default.aspx?id=" & UUID.Trim &
                                  "&re=" & RfcEmisor.Trim & "&rr=" & RfcReceptor.Trim &
                                  "&tt=" & Total.ToString("0.######", Globalization.CultureInfo.InvariantCulture) &
                                  "&fe=" & Right(Sello.Trim, 8)
            Using Generador As New QRCodeGenerator, Datos = Generador.CreateQrCode(Texto, QRCodeGenerator.ECCLevel.Q),
                  Codigo As New QRCode(Datos), Imagen = Codigo.GetGraphic(4)
                Imagen.Save(System.IO.Path.Combine(RAU, NombreArchivo), Imaging.ImageFormat.Jpeg)
            End Using
        Catch ex As Exception
            CodError = "ERR:CODIGOQR"
            MsgError = ex.Message
        End Try
    End Sub
End Class
