Imports Xunit

''' <summary>
''' Facturas > Cancelar factura (044 ucCancelarFacturas in 046's frmCancelarFacturas): an invoiced
''' credit sale is listed for its customer and its invoice cancelled with a reason chosen in
''' frmMotivo. The screen runs 059's cancellation in its own demonstration mode (its field
''' pVersionDeDemostracion, which nothing sets), the one path that does not go through 011's
''' stamp-package check, which refuses here.
''' </summary>
Public Class Prueba044CancelarFacturas

    ''' <summary>An RSA key made for these tests (PKCS#1 PEM), the branch's signing key.</summary>
    Friend Const LlavePEM As String = "-----BEGIN RSA PRIVATE KEY-----
MIICXwIBAAKBgQDbVuM7z+vQ82/JrvbwEBm15cbqLrcoz7R91Cyd6wNFR0Dnp8Ir
zTkDNEbcmM4drKhwQYrJZ+SYG+65wGMbv3vgfLTDy2dZ9Z8c6UVCH0ann0iXCzy6
FdnrXeF9bXiKSycQRq8xyiuGggGSnXc5ytRtNewgWFy4jwbAL0s7fGkUuwIDAQAB
AoGBAIekfxhRKANrWJmAM0QYoN3FgLL4OtrpQDSEjycF3Fruiqv4KfNOkdBydtQb
R3RAf1YUolCViF+s/oAvAtt5GpB/PGFTgND+7nJ/Gb6ksnxOz279hm8zj2VfVGg4
eHNbu05DiS4Z9Puq069Yq0/3WkU8JK1oK6YJgdWyLuj/RknZAkEA8455xg0NdQJQ
0QVCq01PYUGvwMDp1URHELY97pAaiEQif6gY20ylBEMw72h8WzMtZaCAsn4fyB6Q
Cm/6bEz1rwJBAOaLq9HIwg2rQl34OBviPs9yPYyByMYMM8gbkSy5/IKJUs9wPlnY
gofZCTP0xnoeunusnaPnnYniad0cN8UuoLUCQQCs3k9oVxNaHY6nDQjI9VKGQU0x
jrtpd9DI99D1ZqquVU33NaSO4tOtNtOg2ZSKVsS+ATHXftWoAKlT/y7Ld8RZAkEA
qYalBrMINsLrH2xJ3f8kzqgjqDE7MJ6CaTAUNX5htp9B/HV989UoTrqCcOkaFWyJ
Fi4dEQxcpKqPy95XCDC8TQJBAM6N89+L80NiOJ2ijVjjNP4K+QWQECuAMQsHohbY
ik7fkIgL1j/RLAbz9BwcbB85zbXU2958M/unR168s96TkKo=
-----END RSA PRIVATE KEY-----
"

    ''' <summary>
    ''' Branch 1 as an issuer: RFC and tax regime, its invoicing folders (the utilities one with the
    ''' original-string stylesheets 059 looks for) and its key and certificate. Returns the folder.
    ''' </summary>
    Friend Shared Function Emisor() As String
        Dim Carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "avi7fact" & Environ("AVI_MARIADB")?.Replace(":", "_")) & "/"
        IO.Directory.CreateDirectory(Carpeta & "utilerias")
        For Each Hoja In {"cadenaoriginal_4_0.xslt", "cadenaoriginalG3S_4_0.xslt"}
            If Not IO.File.Exists(Carpeta & "utilerias/" & Hoja) Then IO.File.WriteAllText(Carpeta & "utilerias/" & Hoja, "")
        Next
        PruebaVentas.Consulta("INSERT IGNORE INTO AVI002ALM (Almacen, Nombre) VALUES (1, 'MATRIZ')")
        PruebaVentas.Consulta("UPDATE AVI002ALM SET RFC = 'EKU9003173C9', ClaveRegimenFiscal = 601, CodigoPostal = '44100', " &
                              "NoCertificado = '30001000000500003416', NombreKey = 'llave.pem', NombreCer = 'certificado.txt', " &
                              "RutaDeUtilerias = CONCAT(@v, 'utilerias/'), RutaDePDF = CONCAT(@v, 'pdf/'), RutaDeXML = CONCAT(@v, 'xml/'), " &
                              "RutaDeLOGS = CONCAT(@v, 'logs/') WHERE Almacen = 1", Carpeta)
        PruebaVentas.Consulta("UPDATE AVI002ALM SET ArchivoKey = @v WHERE Almacen = 1", Text.Encoding.ASCII.GetBytes(LlavePEM))
        PruebaVentas.Consulta("UPDATE AVI002ALM SET ArchivoCer = @v WHERE Almacen = 1", Text.Encoding.ASCII.GetBytes("MIIBCERTIFICADO" & vbLf))
        Return Carpeta
    End Function

    ''' <summary>A customer with the tax data an invoice needs. Returns its number.</summary>
    Friend Shared Function Receptor(nombre As String) As Integer
        Dim Cliente = CInt(PruebaVentas.Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
        PruebaVentas.Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, RFC, CodigoPostal, Pais, ClaveRegimenFiscal, UsoCFDI) " &
                              "VALUES (@v, '" & nombre & "', 'XIA190128J61', '44100', 'MEX', '601', 'G03')", Cliente)
        Return Cliente
    End Function

    ''' <summary>Raises a grid's CellClick on a cell, as a click on it does.</summary>
    Friend Shared Sub ClicEnCelda(dgv As DataGridView, columna As Integer, renglon As Integer)
        dgv.CurrentCell = dgv.Rows(renglon).Cells(columna)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(columna, renglon)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs accion on a later tick once dialog d is enabled again and listo holds (a dialog that
    ''' opened another one is usable only when that one is gone); closes d after ten seconds.
    ''' </summary>
    Friend Shared Sub CuandoPueda(d As Form, listo As Func(Of Boolean), accion As Action)
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}, Vueltas As Integer = 0
        AddHandler Reloj.Tick,
            Sub()
                Vueltas += 1
                If Vueltas > 100 Then Reloj.Stop() : d.Close() : Exit Sub
                If Not d.Enabled OrElse Not listo() Then Exit Sub
                Reloj.Stop()
                accion()
            End Sub
        Reloj.Start()
    End Sub

    ''' <summary>
    ''' A credit sale of two products in two instalments to a new customer, invoiced (A-folio) with
    ''' its stamp, listed from Facturas > Cancelar factura by its customer. Returns the screen's
    ''' window and the sale, invoice and UUID.
    ''' </summary>
    Private Shared Function Listar(mdi As Form, folio As Integer, ByRef IdFacturaE As Integer, ByRef UUID As String) As Form
        Dim Cliente = Receptor("FERRETERIA LA TUERCA")
        Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {})
        PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v, MetodoDePago = 'PPD' WHERE IdVentaE = " & IdVentaE, Cliente)
        PruebaVentas.Consulta("INSERT INTO CalendarioDePagos VALUES (@v, 1, CURDATE(), 125), (@v, 2, CURDATE() + INTERVAL 1 MONTH, 125)", IdVentaE)
        UUID = Guid.NewGuid.ToString.ToUpper
        PruebaVentas.Consulta("INSERT INTO Comprobante40 (IdVentaE, Serie, Folio, Fecha, Total, UUID) VALUES (" & IdVentaE & ", 'A', " & folio & ", NOW(), 290, @v)", UUID)
        IdFacturaE = CInt(PruebaVentas.Consulta("SELECT MAX(IdFacturaE) FROM Comprobante40")(0))
        PruebaVentas.Consulta("INSERT IGNORE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 3, 'CAJA 3')")

        Dim f = Prueba046Catalogos.Abrir(mdi, "FacCancelarFactura")
        CType(Prueba046Catalogos.Caja(f, "chbSeleccionarCaja"), CheckBox).Checked = False
        Prueba046Catalogos.Caja(f, "tbCliente").Text = CStr(Cliente)
        CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
        Application.DoEvents()
        Dim ventas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView)
        Assert.Equal(1, ventas.Rows.Count)
        Assert.Equal({CStr(IdVentaE), CStr(IdFacturaE), "A", CStr(folio), UUID, "False"},
                     {0, 17, 18, 19, 21, 22}.Select(Function(c) CStr(ventas(c, 0).Value)).ToArray())
        Return f
    End Function

    <Fact>
    Public Sub CancelaLaFacturaDeUnaVentaConSuMotivoDesdeElMenu()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim Carpeta = Emisor()
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim IdFacturaE As Integer, UUID As String = ""
            Dim f = Listar(mdi, 15, IdFacturaE, UUID)
            Dim ventas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView)

            ' Reason 02 (errors, no substitute) with its comment.
            Prueba046Catalogos.CuandoAbra("frmMotivo", Sub(d)
                                                           CType(Prueba046Catalogos.Caja(d, "cmbMotivoDeCancelacion"), ComboBox).SelectedValue = "02"
                                                           Prueba046Catalogos.Caja(d, "tbMotivo").Text = "DATOS DEL RECEPTOR ERRONEOS"
                                                           CType(Prueba046Catalogos.Caja(d, "btnAceptar"), Button).PerformClick()
                                                       End Sub)
            ClicEnCelda(ventas, 23, 0)

            ' The instalments were listed, the request went out with the reason, and the invoice
            ' keeps its cancellation acknowledgement: no valid invoice is left on the sale's row.
            Assert.Equal(2, CType(Prueba046Catalogos.Caja(f, "dgvPagos"), DataGridView).Rows.Count)
            Dim Solicitud = IO.File.ReadAllText(Carpeta & "utilerias/Cancelacion15A.xml")
            Assert.Contains("UUID=""" & UUID & """", Solicitud)
            Assert.Contains("motivo=""02""", Solicitud)
            Assert.Contains("rfcEmisor=""EKU9003173C9""", Solicitud)
            Assert.Equal("RCancelacionA15.xml", CStr(PruebaVentas.Consulta("SELECT NombreCXML FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE)(0)))
            ' 048's printout of the acknowledgement is named after the issuer, the invoice's date, series and folio.
            Assert.Equal({"EKU9003173C9_cancelacion_" & Format(Today, "yyyyMMdd") & "_A15.pdf", Carpeta & "pdf/EKU9003173C9_cancelacion_" & Format(Today, "yyyyMMdd") & "_A15.pdf"},
                         PruebaVentas.Consulta("SELECT NombreCPDF, ArchivoCPDF FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE).Select(Function(x) CStr(x)).ToArray())
            Assert.Equal("", CStr(ventas(21, 0).Value))
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("terminado el proceso de Cancelacion"))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Reason 01 (replaced by another invoice): Agregar UUID opens 001's picker with the customer's
    ''' valid invoices (the one being cancelled among them), the replacement is picked by a click on
    ''' its row and accepted, and the request goes out with it as the substitute folio.
    ''' </summary>
    <Fact>
    Public Sub CancelaLaFacturaSustituidaPorOtraDelCliente()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim Carpeta = Emisor()
            Dim mdi = Sesion.Iniciar()
            Dim IdFacturaE As Integer, UUID As String = ""
            Dim f = Listar(mdi, 17, IdFacturaE, UUID)
            Dim Cliente = PruebaVentas.Consulta("SELECT v.Cliente FROM VentasE v JOIN Comprobante40 c ON c.IdVentaE = v.IdVentaE WHERE c.IdFacturaE = @v", IdFacturaE)(0)
            Dim Otra = PruebaVentas.Venta(3, {"P1", 1D, 290D}, {})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & Otra, Cliente)
            Dim Sustituta = Guid.NewGuid.ToString.ToUpper
            PruebaVentas.Consulta("INSERT INTO Comprobante40 (IdVentaE, Serie, Folio, Fecha, Total, UUID) VALUES (" & Otra & ", 'A', 18, NOW() + INTERVAL 1 MINUTE, 290, @v)", Sustituta)
            Dim ofrecidas As String = Nothing, relacionada As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmMotivo",
                Sub(d)
                    CType(Prueba046Catalogos.Caja(d, "cmbMotivoDeCancelacion"), ComboBox).SelectedValue = "01"
                    Prueba046Catalogos.Caja(d, "tbMotivo").Text = "SE SUSTITUYE POR LA FACTURA A18"
                    Prueba046Catalogos.CuandoAbra("frmUUIDEmisorCliente",
                        Sub(u)
                            Dim dgv = CType(Prueba046Catalogos.Caja(u, "dgvUUIDRelacionados"), DataGridView)
                            ofrecidas = String.Join(",", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(4).Value & ":" & r.Cells(5).Value))
                            ClicEnCelda(dgv, 0, 0)
                            CType(Prueba046Catalogos.Caja(u, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    ' Back from the picker with its row, the dialog is enabled again on a later tick.
                    CuandoPueda(d, Function() CType(Prueba046Catalogos.Caja(d, "dgvUUIDRelacionados"), DataGridView).Rows.Count > 0,
                        Sub()
                            relacionada = CStr(CType(Prueba046Catalogos.Caja(d, "dgvUUIDRelacionados"), DataGridView)(2, 0).Value)
                            CType(Prueba046Catalogos.Caja(d, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    CType(Prueba046Catalogos.Caja(d, "btnAgregarUUID"), Button).PerformClick()
                End Sub)
            ClicEnCelda(CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView), 23, 0)

            Assert.Equal("18:" & Sustituta & ",17:" & UUID, ofrecidas)
            Assert.Equal(Sustituta, relacionada)
            Dim Solicitud = IO.File.ReadAllText(Carpeta & "utilerias/Cancelacion17A.xml")
            Assert.Contains("motivo=""01""", Solicitud)
            Assert.Contains("folioSustitucion=""" & Sustituta & """", Solicitud)
            Assert.Equal("RCancelacionA17.xml", CStr(PruebaVentas.Consulta("SELECT NombreCXML FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE)(0)))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The first instalment's payment invoice (P-folio) is listed with the sale's payments and
    ''' cancelled from its row with the reason chosen in frmMotivo: it keeps its acknowledgement and
    ''' its row no longer shows a valid UUID.
    ''' </summary>
    <Fact>
    Public Sub CancelaLaFacturaDeUnAbonoConSuMotivo()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Emisor()
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim IdFacturaE As Integer, UUID As String = ""
            Dim f = Listar(mdi, 19, IdFacturaE, UUID)
            Dim ventas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView)
            PruebaVentas.Consulta("INSERT INTO Comprobante40 (IdVentaE, IdAbonoE, Serie, Folio, Fecha, Total, UUID) VALUES (@v, 1, 'P', 7, NOW(), 0, UUID())", CInt(ventas(0, 0).Value))
            Dim IdPago = CInt(PruebaVentas.Consulta("SELECT MAX(IdFacturaE) FROM Comprobante40")(0))
            ClicEnCelda(ventas, 25, 0)
            Dim pagos = CType(Prueba046Catalogos.Caja(f, "dgvPagos"), DataGridView)
            Assert.Equal({"P", "7"}, {CStr(pagos(14, 0).Value), CStr(pagos(15, 0).Value)})
            Prueba046Catalogos.CuandoAbra("frmMotivo", Sub(d)
                                                           CType(Prueba046Catalogos.Caja(d, "cmbMotivoDeCancelacion"), ComboBox).SelectedValue = "02"
                                                           Prueba046Catalogos.Caja(d, "tbMotivo").Text = "PAGO REGISTRADO CON ERROR"
                                                           CType(Prueba046Catalogos.Caja(d, "btnAceptar"), Button).PerformClick()
                                                       End Sub)
            ClicEnCelda(pagos, 18, 0)
            Assert.Equal("RCancelacionPPDP7.xml", CStr(PruebaVentas.Consulta("SELECT NombreCXML FROM Comprobante40 WHERE IdFacturaE = @v", IdPago)(0)))
            Assert.Equal("", CStr(pagos(17, 0).Value))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Aceptar with a comment but no reason chosen is refused; closing the reason dialog without
    ''' accepting leaves the invoice valid.
    ''' </summary>
    <Fact>
    Public Sub SinMotivoLaFacturaNoSeCancela()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Emisor()
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim IdFacturaE As Integer, UUID As String = ""
            Dim f = Listar(mdi, 16, IdFacturaE, UUID)
            Dim ventas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView)
            Prueba046Catalogos.CuandoAbra("frmMotivo", Sub(d)
                                                           Prueba046Catalogos.Caja(d, "tbMotivo").Text = "DATOS DEL RECEPTOR ERRONEOS"
                                                           CType(Prueba046Catalogos.Caja(d, "btnAceptar"), Button).PerformClick()
                                                           d.Close()
                                                       End Sub)
            ClicEnCelda(ventas, 23, 0)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Debe seleccionar un motivo"))
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Proceso cancelado"))
            Assert.Equal(DBNull.Value, PruebaVentas.Consulta("SELECT NombreCXML FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE)(0))
            Assert.Equal(UUID, CStr(ventas(21, 0).Value))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>Searching with no customer lists nothing and asks for one.</summary>
    <Fact>
    Public Sub SinClienteNoSeBuscanFacturas()
        Using contestador As New ContestadorDeMensajes
            PruebaVentas.Consulta("INSERT IGNORE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 3, 'CAJA 3')")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "FacCancelarFactura")
            Prueba046Catalogos.Caja(f, "tbCliente").Text = ""
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Debe seleccionar un cliente"))
            Assert.Equal(0, CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView).Rows.Count)
            mdi.Dispose()
        End Using
    End Sub
End Class
