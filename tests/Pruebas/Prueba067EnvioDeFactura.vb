Imports Xunit

''' <summary>
''' Sending an invoice by e-mail from 067's printout (frmRptFactura40G): the invoice is made as
''' Prueba059FacturarTicket makes it, behind the stamp-package check (059's demonstration mode), and
''' its printout is shown with the customer's mail; Procesar sends the files the customer takes through the
''' SMTP server named by the store's general data (Generales): here Debian's aiosmtpd on this
''' machine, which keeps what it receives in a Maildir and takes mail and login only over STARTTLS.
''' </summary>
Public Class Prueba067EnvioDeFactura

    ''' <summary>
    ''' aiosmtpd on 127.0.0.1 and a free port, named in Generales with a user and password. It serves
    ''' STARTTLS with a throw-away self-signed certificate, which the client trusts while the server
    ''' lives, refuses any mail before it, and takes only that user and password, only over it.
    ''' </summary>
    Friend NotInheritable Class ServidorSMTP
        Implements IDisposable
        ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "avi7correo" & Guid.NewGuid.ToString("N"))
        ReadOnly Claves As String = Carpeta & "tls"
        ReadOnly Proceso As Process

        Sub New(usuario As String, password As String)
            Dim Libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            Libre.Start()
            Dim Puerto = CType(Libre.LocalEndpoint, Net.IPEndPoint).Port
            Libre.Stop()
            PruebaVentas.Consulta("DELETE FROM Generales")
            PruebaVentas.Consulta("INSERT INTO Generales (ServidorDeCorreoSMTP, UsuarioDeCorreoSMTP, PasswordDeCorreoSMTP, PuertoDeCorreoSMTP) " &
                                  "VALUES ('127.0.0.1', '" & usuario & "', '" & password & "', @v)", Puerto)
            IO.Directory.CreateDirectory(Claves)
            Process.Start(New ProcessStartInfo("/usr/bin/openssl", "req -x509 -newkey rsa:2048 -nodes -days 1 -subj /CN=127.0.0.1 -keyout " &
                                               Claves & "/llave.pem -out " & Claves & "/certificado.pem") With {.UseShellExecute = False, .RedirectStandardError = True}).WaitForExit()
            Dim Certificado = New Security.Cryptography.X509Certificates.X509Certificate2(Claves & "/certificado.pem").GetCertHashString()
            Net.ServicePointManager.ServerCertificateValidationCallback = Function(s, c, cadena, errores) c.GetCertHashString() = Certificado
            IO.File.WriteAllText(Claves & "/buzon.py", "from aiosmtpd.handlers import Mailbox" & vbLf & "from aiosmtpd.smtp import AuthResult" & vbLf &
                                 "class Buzon(Mailbox):" & vbLf & "    async def auth_LOGIN(self, server, args):" & vbLf &
                                 "        usuario = await server.challenge_auth('Username:')" & vbLf &
                                 "        password = await server.challenge_auth('Password:')" & vbLf &
                                 "        return AuthResult(success=(usuario, password) == (b'" & usuario & "', b'" & password & "'))" & vbLf)
            ' Mono's SmtpClient offers no more than TLS 1.0 on STARTTLS, which OpenSSL 3 allows only at
            ' security level 0: so set for this server alone.
            IO.File.WriteAllText(Claves & "/openssl.cnf", "openssl_conf = i" & vbLf & "[i]" & vbLf & "ssl_conf = s" & vbLf & "[s]" & vbLf &
                                 "system_default = d" & vbLf & "[d]" & vbLf & "MinProtocol = TLSv1" & vbLf & "CipherString = DEFAULT@SECLEVEL=0" & vbLf)
            Dim Inicio As New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Puerto & " --tlscert " & Claves & "/certificado.pem --tlskey " &
                                               Claves & "/llave.pem -c buzon.Buzon " & Carpeta) With {.UseShellExecute = False}
            Inicio.EnvironmentVariables("PYTHONPATH") = Claves
            Inicio.EnvironmentVariables("OPENSSL_CONF") = Claves & "/openssl.cnf"
            Proceso = Process.Start(Inicio)
            For Intento = 1 To 50
                Try
                    Using Conexion As New Net.Sockets.TcpClient("127.0.0.1", Puerto)
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(200)
                End Try
            Next
        End Sub

        ''' <summary>The messages received, as the Maildir keeps them.</summary>
        Function Recibidos() As List(Of MimeKit.MimeMessage)
            If Not IO.Directory.Exists(Carpeta & "/new") Then Return New List(Of MimeKit.MimeMessage)
            Return IO.Directory.GetFiles(Carpeta & "/new").Select(Function(a) MimeKit.MimeMessage.Load(a)).ToList()
        End Function

        Sub Dispose() Implements IDisposable.Dispose
            Proceso.Kill()
            Proceso.WaitForExit()
            Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
            IO.Directory.Delete(Claves, True)
            PruebaVentas.Consulta("DELETE FROM Generales")
        End Sub
    End Class

    ''' <summary>
    ''' A paid ticket of two products invoiced in 059's demonstration mode to a customer whose mail
    ''' is on record; returns 067's printout, shown by 059, and the invoice's file names.
    ''' </summary>
    Private Shared Function Facturar(folio As Integer, ByRef NombrePDF As String, ByRef NombreXML As String, ByRef ArchivoXML As String) As Form
        Dim Carpeta = Prueba044CancelarFacturas.Emisor()
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cadenaoriginal_4_0.xslt"), Carpeta & "utilerias/cadenaoriginal_4_0.xslt", True)
        For Each Archivo In IO.Directory.GetFiles(Carpeta, "*_E" & (folio + 1) & ".*", IO.SearchOption.AllDirectories)
            IO.File.Delete(Archivo)
        Next
        PruebaVentas.Consulta("UPDATE AVI002ALM SET Nombre = 'MATRIZ', LetraDeFacturas = 'E', ConsecutivoDeFacturas = @v, MonedaNacional = 'MXN' WHERE Almacen = 1", folio)
        Dim Cliente = Prueba044CancelarFacturas.Receptor("TORNILLOS DEL CENTRO")
        PruebaVentas.Consulta("UPDATE AVI023CLI SET `e-mail1` = 'compras@tornillos.mx', `Enviar factura por correo` = 1, `Enviar XML por correo` = 0 WHERE Cliente = @v", Cliente)
        Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
        PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
        Dim IdFacturaE As Integer = 0, Codigo As String = "", Mensaje As String = ""
        Assert.True(New clsFactura.clsFactura40().GenerarCFDI40("SERVIDOR\INSTANCIA,1433", PruebaVentas.Base, IdVentaE, "I", True, "",
                                                              IdFacturaE, NombrePDF, "", NombreXML, ArchivoXML, "", "", "", "",
                                                              False, False, False, Codigo, Mensaje), Codigo & " " & Mensaje)
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmRptFactura40G" AndAlso f.Visible)
    End Function

    ''' <summary>
    ''' The printout offers the customer's mail (PDF on, XML off, as on record); a second address
    ''' typed, Procesar sends, over STARTTLS and logged in as the SMTP user, one message from that
    ''' user to both with the invoice's PDF (the report stand-in's export) attached under the
    ''' invoice's name, and not its XML.
    ''' </summary>
    <Fact>
    Public Sub LaFacturaSeEnviaPorCorreoConSuPDF()
        Using contestador As New ContestadorDeMensajes, Smtp As New ServidorSMTP("facturas@matriz.mx", "secreto")
            Dim NombrePDF = "", NombreXML = "", ArchivoXML = ""
            Dim Impreso = Facturar(70, NombrePDF, NombreXML, ArchivoXML)
            Assert.Equal({"True", "False", "compras@tornillos.mx"}, {CType(Prueba046Catalogos.Caja(Impreso, "chbEnviarPDF"), CheckBox).Checked.ToString(),
                                                                     CType(Prueba046Catalogos.Caja(Impreso, "chbEnviarXML"), CheckBox).Checked.ToString(),
                                                                     Prueba046Catalogos.Caja(Impreso, "tbEMail1").Text})
            Prueba046Catalogos.Caja(Impreso, "tbEMail2").Text = "contador@tornillos.mx"
            CType(Prueba046Catalogos.Caja(Impreso, "btnProcesar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Correo enviado!"))
            Assert.False(Impreso.Visible)

            Dim Correo = Assert.Single(Smtp.Recibidos())
            Assert.Equal("facturas@matriz.mx", Correo.Headers("X-MailFrom"))
            Assert.Equal("compras@tornillos.mx, contador@tornillos.mx", Correo.Headers("X-RcptTo"))
            Dim Adjuntos = Correo.Attachments.OfType(Of MimeKit.MimePart).ToList()
            Assert.Equal({NombrePDF}, Adjuntos.Select(Function(a) a.FileName).ToArray())
            Dim Contenido = Adjuntos.Select(Function(a)
                                                Dim m As New IO.MemoryStream
                                                a.Content.DecodeTo(m)
                                                Return m.ToArray()
                                            End Function).ToArray()
            Dim PDF = Text.Encoding.UTF8.GetString(Contenido(0))
            Assert.StartsWith("[Factura]", PDF)
            Assert.Contains("TORNILLOS DEL CENTRO", PDF)
            Impreso.Close()
        End Using
    End Sub

    ''' <summary>With no SMTP user or password in Generales the printout says so and nothing is sent.</summary>
    <Fact>
    Public Sub SinDatosCompletosDelServidorSMTPNoSeEnvia()
        Using contestador As New ContestadorDeMensajes, Smtp As New ServidorSMTP("", "")
            Dim NombrePDF = "", NombreXML = "", ArchivoXML = ""
            Dim Impreso = Facturar(80, NombrePDF, NombreXML, ArchivoXML)
            CType(Prueba046Catalogos.Caja(Impreso, "btnProcesar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("La informacion de servidor SMTP esta incompleta. Verifique en el modulo de almacen pestaña SAT. Se realiza unicamente el proceso de impresion"))
            Assert.Empty(Smtp.Recibidos())
            Impreso.Close()
        End Using
    End Sub
End Class
