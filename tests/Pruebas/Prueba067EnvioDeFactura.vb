Imports Xunit

''' <summary>
''' Sending an invoice by e-mail from 067's printout (frmRptFactura40G): the invoice is made as
''' Prueba059FacturarTicket makes it, behind the stamp-package check (059's demonstration mode), and
''' its printout is shown with the customer's mail; Procesar sends the files the customer takes through the
''' SMTP server named by the store's general data (Generales): here Debian's aiosmtpd on this
''' machine, which keeps what it receives in a Maildir.
''' </summary>
Public Class Prueba067EnvioDeFactura

    ''' <summary>aiosmtpd on 127.0.0.1 and a free port, named in Generales with a user and password.</summary>
    Private NotInheritable Class ServidorSMTP
        Implements IDisposable
        ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "avi7correo" & Guid.NewGuid.ToString("N"))
        ReadOnly Proceso As Process

        Sub New(usuario As String, password As String)
            Dim Libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            Libre.Start()
            Dim Puerto = CType(Libre.LocalEndpoint, Net.IPEndPoint).Port
            Libre.Stop()
            PruebaVentas.Consulta("DELETE FROM Generales")
            PruebaVentas.Consulta("INSERT INTO Generales (ServidorDeCorreoSMTP, UsuarioDeCorreoSMTP, PasswordDeCorreoSMTP, PuertoDeCorreoSMTP) " &
                                  "VALUES ('127.0.0.1', '" & usuario & "', '" & password & "', @v)", Puerto)
            Proceso = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Puerto &
                                                         " -c aiosmtpd.handlers.Mailbox " & Carpeta) With {.UseShellExecute = False})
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
    ''' typed, Procesar sends one message from the SMTP user to both with the invoice's PDF (the
    ''' report stand-in's export) attached under the invoice's name, and not its XML.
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
