Imports Xunit

''' <summary>
''' 065's customer credit notes from the main window's menu (Ventas > Notas de crédito and its twin
''' under Terceros > Clientes > Devoluciones).
''' </summary>
Public Class Prueba065NotasDeCredito

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' Membrete y leyenda: the letterhead and legend picked for the branch's credit notes (their
    ''' lines shown) are saved, and the twin menu item opens with them chosen; with no letterhead
    ''' chosen nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub MembreteYLeyendaSeGrabanYSeLeen()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = Now.Ticks.ToString()
            Prueba046Catalogos.Consulta("INSERT INTO AVI020MEM (Descripcion) VALUES (@v)", "MEMBRETE NDC " & marca)
            Dim membrete = CInt(Prueba046Catalogos.Consulta("SELECT Membrete FROM AVI020MEM WHERE Descripcion = @v", "MEMBRETE NDC " & marca)(0))
            Prueba046Catalogos.Consulta("INSERT INTO AVI020MEMD (Membrete, Renglon, Descripcion) VALUES (@v, 1, 'MI TIENDA')", membrete)
            Prueba046Catalogos.Consulta("INSERT INTO AVI021LEY (Descripcion) VALUES (@v)", "LEYENDA NDC " & marca)
            Dim leyenda = CInt(Prueba046Catalogos.Consulta("SELECT Leyenda FROM AVI021LEY WHERE Descripcion = @v", "LEYENDA NDC " & marca)(0))
            Prueba046Catalogos.Consulta("INSERT INTO AVI021LEYD (Leyenda, Renglon, Descripcion) VALUES (@v, 1, 'SIN CAMBIOS')", leyenda)
            Prueba046Catalogos.Consulta("DELETE FROM ConfiguracionNDC WHERE Almacen = 1")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()

            Dim f As Form = Prueba046Catalogos.Abrir(mdi, "VenNDCMembreteYLeyenda")
            Dim cboMembrete = CType(Caja(f, "cboMembreteT"), ComboBox)
            Dim cboLeyenda = CType(Caja(f, "cboLeyendaT"), ComboBox)
            cboMembrete.SelectedIndex = -1
            CType(Caja(f, "btnAceptar"), Button).PerformClick()
            Assert.Contains("Debe Seleccionar un membrete", contestador.Mensajes.Last())
            Assert.Null(Prueba046Catalogos.Consulta("SELECT Almacen FROM ConfiguracionNDC WHERE Almacen = 1"))

            cboMembrete.SelectedValue = membrete
            cboLeyenda.SelectedValue = leyenda
            Application.DoEvents()
            Assert.Equal("MI TIENDA", CStr(CType(Caja(f, "dgvMembreteT"), DataGridView).Rows(0).Cells(1).Value))
            Assert.Equal("SIN CAMBIOS", CStr(CType(Caja(f, "dgvLeyendaT"), DataGridView).Rows(0).Cells(1).Value))
            CType(Caja(f, "btnAceptar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal({CObj(membrete), leyenda, Sesion.Usuario}, Prueba046Catalogos.Consulta("SELECT IdMembreteNDC, IdLeyendaNDC, Usuario FROM ConfiguracionNDC WHERE Almacen = 1"))
            Assert.False(f.Visible)

            Dim g As Form = Prueba046Catalogos.Abrir(mdi, "TerCliMembreteYLeyenda")
            Assert.Equal("MEMBRETE NDC " & marca, Caja(g, "cboMembreteT").Text)
            Assert.Equal("LEYENDA NDC " & marca, Caja(g, "cboLeyendaT").Text)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' A sale of two products to a customer, and the screens that return part of it: the notes list
    ''' opened from menu item opcion with the customer typed, its Nuevo editor, and in that the
    ''' products picker with the sale's lines, where Piezas pieces (one unless given) of the first
    ''' line (P1 at 50) are typed; enEditor then acts on the editor, which holds the picker's lines.
    ''' Returns the list. A sale already made (IdVentaE given, with its Cliente) is returned again.
    ''' </summary>
    Friend Shared Function Devolver(mdi As Form, opcion As String, ByRef Cliente As Integer, ByRef IdVentaE As Integer, enEditor As Action(Of Form), Optional Piezas As Integer = 1) As Form
        If IdVentaE = 0 Then
            Cliente = Prueba044CancelarFacturas.Receptor("ABARROTES LA DEVOLUCION")
            IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
        End If
        Dim f = Prueba046Catalogos.Abrir(mdi, opcion)
        Caja(f, "tbCliente").Text = CStr(Cliente)
        Caja(f, "tbClienteNombre").Text = "ABARROTES LA DEVOLUCION"
        Dim Venta = IdVentaE
        Prueba046Catalogos.CuandoAbra("frmNotaDeCredito",
            Sub(d)
                Caja(d, "tbNDCDescripcion").Text = "DEVOLUCION DE UN P1"
                Prueba046Catalogos.CuandoAbra("frmSeleccionarProductos",
                    Sub(p)
                        CType(Caja(p, "btnLimpiarCaja"), Button).PerformClick()
                        CType(Caja(p, "btnBuscar"), Button).PerformClick()
                        Dim ventas = CType(Caja(p, "dgvVentas"), DataGridView)
                        Prueba044CancelarFacturas.ClicEnCelda(ventas, 0, ventas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = Venta).Index)
                        Dim productos = CType(Caja(p, "dgvProductos"), DataGridView)
                        Assert.Equal({"P1", "P2"}, productos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).ToArray())
                        Dim Captura As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler Captura.Tick, Sub()
                                                     Dim c = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Capturar valor" AndAlso x.Visible)
                                                     If c Is Nothing Then Exit Sub
                                                     Captura.Dispose()
                                                     Caja(c, "tbValor").Text = CStr(Piezas)
                                                     CType(Caja(c, "btnAceptar"), Button).PerformClick()
                                                 End Sub
                        Captura.Start()
                        Prueba044CancelarFacturas.ClicEnCelda(productos, 6, 0)
                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                    End Sub)
                CType(Caja(d, "btnAgregarProducto"), Button).PerformClick()
                Application.DoEvents()
                enEditor(d)
            End Sub)
        CType(Caja(f, "btnNuevo"), Button).PerformClick()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Devolución (Ventas > Notas de crédito, and its twin under Terceros > Clientes): one of two P1
    ''' of a customer's sale is returned; the note is written with its line and value, printed,
    ''' listed, and offered as the customer's credit when paying (it lowers what the customer owes);
    ''' the sale's line shows the piece returned. A note with no products is refused.
    ''' </summary>
    <Theory>
    <InlineData("VenNDCDevolucion")>
    <InlineData("TerCliDevDevolucion")>
    Public Sub UnaDevolucionSeGrabaComoNotaDeCreditoDelCliente(opcion As String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim Cliente As Integer, IdVentaE As Integer
            Dim Impreso As String() = Nothing
            Dim f = Devolver(mdi, opcion, Cliente, IdVentaE,
                Sub(d)
                    Dim renglones = CType(Caja(d, "dgvProductos"), DataGridView)
                    Assert.Equal(1, renglones.Rows.Count)
                    Assert.Equal({CStr(IdVentaE), "P1", "1.000"}, {1, 4, 7}.Select(Function(c) CStr(renglones(c, 0).Value)).ToArray())
                    Assert.Equal("50.00", Caja(d, "tbImporteDeLaNota").Text)
                    Prueba046Catalogos.CuandoAbra("frmReporteNotaDeCredito",
                        Sub(v)
                            Impreso = PruebaReportes.Mostrado(v, "NotaDeCredito")
                            v.Close()
                        End Sub)
                    CType(Caja(d, "btnNDCSimple"), Button).PerformClick()
                End Sub)
            Dim Nota = Prueba046Catalogos.Consulta("SELECT IdNDCE, Descripcion, ImporteDevolucion, Usuario FROM NotasDeCreditoE WHERE Cliente = @v", Cliente)
            Assert.Equal({"DEVOLUCION DE UN P1", "50", Sesion.Usuario}, {CStr(Nota(1)), CDec(Nota(2)).ToString("0.##"), CStr(Nota(3))})
            Assert.Equal({CStr(IdVentaE), "1"}, Prueba046Catalogos.Consulta("SELECT IdVentaE, CantidadDevuelta + 0 FROM NotasDeCreditoD WHERE IdNDCE = @v", Nota(0)).Select(Function(x) CDec(x).ToString("0.##")).ToArray())
            Assert.Single(Impreso)
            Assert.StartsWith($"{Nota(0)}|DEVOLUCION DE UN P1|", Impreso(0))
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(x) x.Name = "frmNotaDeCredito"))
            ' The list shows it, 050's capture offers it as the customer's credit, the sale's line has a piece back.
            Dim notas = CType(Caja(f, "dgvNotasDeCredito"), DataGridView)
            Assert.Equal({CStr(Nota(0)), "ABARROTES LA DEVOLUCION", "50.00"}, {0, 6, 11}.Select(Function(c) CStr(notas(c, 0).Value)).ToArray())
            Using dr = New clsAVI7N.clsMantNotasDeCredito().NDCVigentesPorCliente(PruebaVentas.Base, "SERVIDOR", Cliente)
                Assert.True(dr.Read())
                Assert.Equal(50D, CDec(dr("ImporteDevolucion")) - CDec(dr("ValorAplicado")))
            End Using
            Using dr = New clsAVI7N.clsMantOpCaja().DatosVentaDetalle(PruebaVentas.Base, "SERVIDOR", IdVentaE)
                dr.Read()
                Assert.Equal(1D, CDec(dr("PiezasDCliente")))
            End Using

            ' Generating with no products chosen is refused and writes nothing.
            Prueba046Catalogos.CuandoAbra("frmNotaDeCredito",
                Sub(d)
                    CType(Caja(d, "btnNDCSimple"), Button).PerformClick()
                    d.Close()
                End Sub)
            CType(Caja(f, "btnNuevo"), Button).PerformClick()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Debe seleccionar productos de una venta"))
            Assert.Equal(1, CInt(Prueba046Catalogos.Consulta("SELECT COUNT(*) FROM NotasDeCreditoE WHERE Cliente = @v", Cliente)(0)))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' A stamped credit note (Generar nota timbrada): from the screen the note is written, and the
    ''' stamping goes to 011's stamp-package check, which refuses here: the error is shown, the note
    ''' undone and the editor stays open. Behind the check, in the code's demonstration mode,
    ''' clsNotaDeCredito40 builds the egreso CFDI of such a note, related to the invoice of the sale,
    ''' seals it with the branch's key, stamps it and keeps its series, folio and UUID.
    ''' </summary>
    <Fact>
    Public Sub LaNotaTimbradaPasaPorElPaqueteDeTimbresYSeArmaSellaYTimbra()
        Using contestador As New ContestadorDeMensajes
            Dim Carpeta = Prueba044CancelarFacturas.Emisor()
            If New IO.FileInfo(Carpeta & "utilerias/cadenaoriginal_4_0.xslt").Length = 0 Then
                IO.File.WriteAllText(Carpeta & "utilerias/cadenaoriginal_4_0.xslt",
                    "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:output method=""text""/>" &
                    "<xsl:template match=""/"">||<xsl:for-each select=""//@*[name()!='Sello' and name()!='Certificado']""><xsl:value-of select="".""/>|</xsl:for-each>|</xsl:template></xsl:stylesheet>")
            End If
            PruebaVentas.Consulta("UPDATE AVI002ALM SET LetraDeNDC = 'NC', ConsecutivoDeNDC = 40, Nombre = 'MATRIZ', VersionFactura = '4.0' WHERE Almacen = 1")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim Cliente As Integer, IdVentaE As Integer
            Dim Abierto As Boolean
            Devolver(mdi, "VenNDCDevolucion", Cliente, IdVentaE,
                Sub(d)
                    Prueba046Catalogos.CuandoAbra("frmReporteNotaDeCredito", Sub(v) v.Close())
                    CType(Caja(d, "btnNDCTimbrada"), Button).PerformClick()
                    Abierto = d.Visible
                    d.Close()
                End Sub)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("[ERR.PAQUETE]"))
            Assert.True(Abierto)
            Assert.Equal(0, CInt(Prueba046Catalogos.Consulta("SELECT COUNT(*) FROM NotasDeCreditoE WHERE Cliente = @v", Cliente)(0)))
            mdi.Dispose()

            ' The same note behind the check: the sale's line has its VAT and the sale its invoice.
            Dim IdVentaD = CInt(PruebaVentas.Consulta("SELECT MIN(IdVentaD) FROM VentasD WHERE IdVentaE = @v", IdVentaE)(0))
            PruebaVentas.Consulta("INSERT INTO VentasDImpuestos (IdVentaE, IdVentaD, Impuesto, TipoFactor, TasaOCuota, Importe) VALUES (" & IdVentaE & ", @v, '002', 'Tasa', 0.16, 16)", IdVentaD)
            Dim UUIDFactura = Guid.NewGuid.ToString.ToUpper
            PruebaVentas.Consulta("INSERT INTO Comprobante40 (IdVentaE, Serie, Folio, Fecha, Total, UUID) VALUES (" & IdVentaE & ", 'A', 90, NOW(), 290, @v)", UUIDFactura)
            Dim Notas As New clsAVI7N.clsMantNotasDeCredito
            Dim IdNDCE As Integer
            Using dr = Notas.GrabarNotaDeCredito(PruebaVentas.Base, "SERVIDOR", "DEVOLUCION TIMBRADA", Today, Now, 1, Cliente, "MXN", 1D, "CAJERO1")
                dr.Read()
                IdNDCE = CInt(dr("NotaDeCredito"))
            End Using
            Notas.GrabarNotaDeCreditoDetalle(PruebaVentas.Base, "SERVIDOR", IdNDCE, IdVentaE, IdVentaD, 1D, "CAJERO1", Now).Close()
            Dim Habilitar As Boolean, CodError As String = "", MsgError As String = "", Moneda As String = "", Ambiente As String = ""
            Dim NombrePDF As String = "", ArchivoPDF As String = "", NombreXML As String = "", ArchivoXML As String = ""
            Assert.Equal(0, New clsFactura.clsNotaDeCredito40().GenerarCFDI_NDC4_0("SERVIDOR", PruebaVentas.Base, 1, IdNDCE, "E", True, "", NombrePDF, ArchivoPDF,
                NombreXML, ArchivoXML, True, False, Nothing, Habilitar, CodError, MsgError, Ambiente, Moneda, False))
            Assert.Equal("", CodError & MsgError)
            Assert.True(Habilitar)
            Dim Xml As New Xml.XmlDocument
            Xml.Load(ArchivoXML)
            Dim Ns As New Xml.XmlNamespaceManager(Xml.NameTable)
            Ns.AddNamespace("cfdi", "http://www.sat.gob.mx/cfd/4") : Ns.AddNamespace("tfd", "http://www.sat.gob.mx/TimbreFiscalDigital")
            Dim C = Xml.DocumentElement
            Assert.Equal({"E", "NC", "41", "50.00", "58.00", "EKU9003173C9", "XIA190128J61", UUIDFactura, "PRODUCTO P1|1|50.00|8.00"},
                {C.GetAttribute("TipoDeComprobante"), C.GetAttribute("Serie"), C.GetAttribute("Folio"), C.GetAttribute("SubTotal"), C.GetAttribute("Total"),
                 C.SelectSingleNode("cfdi:Emisor/@Rfc", Ns).Value, C.SelectSingleNode("cfdi:Receptor/@Rfc", Ns).Value,
                 C.SelectSingleNode("cfdi:CfdiRelacionados[@TipoRelacion='03']/cfdi:CfdiRelacionado/@UUID", Ns).Value,
                 String.Join("|", C.SelectNodes("cfdi:Conceptos/cfdi:Concepto", Ns).Cast(Of Xml.XmlElement).Select(Function(k) k.GetAttribute("Descripcion") & "|" & k.GetAttribute("Cantidad") & "|" & k.GetAttribute("Importe") & "|" & k.SelectSingleNode(".//cfdi:Traslado/@Importe", Ns).Value))})
            ' The seal is the branch key's signature of the original chain.
            Dim Llave As New Security.Cryptography.RSACryptoServiceProvider
            Llave.FromXmlString(New G3SOpenSSLKey.G3SOpenSSL().DecodePEMKey(Prueba044CancelarFacturas.LlavePEM))
            Dim Transformacion As New Xml.Xsl.XslCompiledTransform
            Transformacion.Load(Carpeta & "utilerias/cadenaoriginal_4_0.xslt")
            Dim Copia As New Xml.XmlDocument
            Copia.LoadXml(Xml.OuterXml)
            Copia.DocumentElement.RemoveChild(Copia.DocumentElement.SelectSingleNode("cfdi:Complemento", Ns))
            Dim Cadena As New IO.StringWriter
            Transformacion.Transform(Copia, Nothing, Cadena)
            Assert.True(Llave.VerifyData(Text.Encoding.UTF8.GetBytes(Cadena.ToString), "SHA256", Convert.FromBase64String(C.GetAttribute("Sello"))))
            Dim UUID = C.SelectSingleNode("cfdi:Complemento/tfd:TimbreFiscalDigital/@UUID", Ns).Value
            Assert.Equal({"NC", "41", UUID}, Prueba046Catalogos.Consulta("SELECT Serie, Folio, UUID FROM NotasDeCreditoE WHERE IdNDCE = @v", IdNDCE).Select(Function(x) CStr(x)).ToArray())
            Assert.StartsWith("EKU9003173C9_NDC_", NombrePDF)
            For Each g In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmRptNDC").ToList()
                g.Close()
            Next

            ' A note already stamped is not stamped again.
            Call New clsFactura.clsNotaDeCredito40().GenerarCFDI_NDC4_0("SERVIDOR", PruebaVentas.Base, 1, IdNDCE, "E", True, "", NombrePDF, ArchivoPDF,
                NombreXML, ArchivoXML, False, False, Nothing, Habilitar, CodError, MsgError, Ambiente, Moneda, False)
            Assert.Equal("ERR.NDC.TIMBRADA", CodError)
        End Using
    End Sub
    ''' <summary>
    ''' A note of both P1 of the sale, from the list: Consultar opens it read-only with its line and
    ''' value; Cancelar takes a reason and cancels it, so it is no longer the customer's credit; a
    ''' cancelled note cannot be cancelled again.
    ''' </summary>
    <Fact>
    Public Sub UnaNotaSeConsultaYSeCancelaDesdeSuLista()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim Cliente As Integer, IdVentaE As Integer
            Dim f = Devolver(mdi, "VenNDCDevolucion", Cliente, IdVentaE,
                Sub(d)
                    Prueba046Catalogos.CuandoAbra("frmReporteNotaDeCredito", Sub(v) v.Close())
                    CType(Caja(d, "btnNDCSimple"), Button).PerformClick()
                End Sub, 2)
            Dim IdNDCE = CInt(Prueba046Catalogos.Consulta("SELECT IdNDCE FROM NotasDeCreditoE WHERE Cliente = @v", Cliente)(0))
            Dim Visto As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmNotaDeCredito",
                Sub(d)
                    Dim renglones = CType(Caja(d, "dgvProductos"), DataGridView)
                    Visto = {Caja(d, "tbNDCDescripcion").Text, Caja(d, "tbClienteNombre").Text, Caja(d, "tbImporteDeLaNotaMN").Text,
                             CStr(renglones(4, 0).Value), CStr(renglones(7, 0).Value), Caja(d, "btnAgregarProducto").Enabled.ToString}
                    d.Close()
                End Sub)
            CType(Caja(f, "btnConsultar"), Button).PerformClick()
            Assert.Equal({"DEVOLUCION DE UN P1", "ABARROTES LA DEVOLUCION", "100.00", "P1", "2.000", "False"}, Visto)

            Prueba046Catalogos.CuandoAbra("frmCancelarNDC",
                Sub(d)
                    Caja(d, "tbMotivo").Text = "PRODUCTO CAMBIADO"
                    CType(Caja(d, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Caja(f, "btnCancelar"), Button).PerformClick()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Nota de crédito cancelada correctamente"))
            Assert.Equal({"1", "PRODUCTO CAMBIADO"}, Prueba046Catalogos.Consulta("SELECT Cancelada + 0, MotivoCancelacion FROM NotasDeCreditoE WHERE IdNDCE = @v", IdNDCE).Select(Function(x) CStr(x)).ToArray())
            Using dr = New clsAVI7N.clsMantNotasDeCredito().NDCVigentesPorCliente(PruebaVentas.Base, "SERVIDOR", Cliente)
                Assert.False(dr.HasRows)
            End Using
            CType(Caja(f, "btnBuscar"), Button).PerformClick()
            CType(Caja(f, "btnCancelar"), Button).PerformClick()
            Assert.Contains("No se permite cancelar", contestador.Mensajes.Last())
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Borrar on a note not applied opens it in its delete mode, where its button asks for the
    ''' confirmation: answered No the note stays and the editor open; answered Yes the note and its
    ''' line are deleted and the editor closes.
    ''' </summary>
    <Fact>
    Public Sub UnaNotaNoAplicadaSeBorraTrasSuConfirmacion()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim Cliente As Integer, IdVentaE As Integer
            Dim f = Devolver(mdi, "VenNDCDevolucion", Cliente, IdVentaE,
                Sub(d)
                    Prueba046Catalogos.CuandoAbra("frmReporteNotaDeCredito", Sub(v) v.Close())
                    CType(Caja(d, "btnNDCSimple"), Button).PerformClick()
                End Sub)
            Dim IdNDCE = CInt(Prueba046Catalogos.Consulta("SELECT IdNDCE FROM NotasDeCreditoE WHERE Cliente = @v", Cliente)(0))
            CType(Caja(f, "btnBorrar"), Button).PerformClick()
            Application.DoEvents()
            Dim Editor = Application.OpenForms.Cast(Of Form).First(Function(x) x.Name = "frmNotaDeCredito" AndAlso x.Visible)
            contestador.Respuesta = DialogResult.No
            CType(Caja(Editor, "btnNDCSimple"), Button).PerformClick()
            Assert.Contains("será eliminada", contestador.Mensajes.Last())
            Assert.True(Editor.Visible)
            Assert.Equal(1, CInt(Prueba046Catalogos.Consulta("SELECT COUNT(*) FROM NotasDeCreditoE WHERE IdNDCE = @v", IdNDCE)(0)))
            contestador.Respuesta = DialogResult.Yes
            CType(Caja(Editor, "btnNDCSimple"), Button).PerformClick()
            Assert.False(Editor.Visible)
            Assert.Equal(0, CInt(Prueba046Catalogos.Consulta("SELECT COUNT(*) FROM NotasDeCreditoE WHERE IdNDCE = @v", IdNDCE)(0)))
            Assert.Equal(0, CInt(Prueba046Catalogos.Consulta("SELECT COUNT(*) FROM NotasDeCreditoD WHERE IdNDCE = @v", IdNDCE)(0)))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' The pieces already returned count: the last P1 of the sale is returned in a second note,
    ''' which keeps that one piece and its value; the sale then shows as partly returned (2 of its 3
    ''' pieces) and its P1 line as wholly returned, whose pieces the picker, opened for the customer
    ''' typed in the new note, no longer lets be chosen.
    ''' </summary>
    <Fact>
    Public Sub LasPiezasYaDevueltasSeCuentanYNoSeDevuelvenDosVeces()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim Cliente As Integer, IdVentaE As Integer
            Dim Generar As Action(Of Form) = Sub(d)
                                                  Prueba046Catalogos.CuandoAbra("frmReporteNotaDeCredito", Sub(v) v.Close())
                                                  CType(Caja(d, "btnNDCSimple"), Button).PerformClick()
                                              End Sub
            Devolver(mdi, "VenNDCDevolucion", Cliente, IdVentaE, Generar).Close()
            Devolver(mdi, "VenNDCDevolucion", Cliente, IdVentaE, Generar).Close()
            Assert.Equal({"50|1", "50|1"}, Prueba046Catalogos.Consulta("SELECT GROUP_CONCAT(CONCAT(ROUND(e.ImporteDevolucion), '|', ROUND(d.CantidadDevuelta)) ORDER BY e.IdNDCE) FROM NotasDeCreditoE e JOIN NotasDeCreditoD d ON d.IdNDCE = e.IdNDCE WHERE e.Cliente = @v", Cliente)(0).ToString.Split(","c))

            Dim Visto As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmSeleccionarProductos",
                Sub(p)
                    CType(Caja(p, "btnLimpiarCaja"), Button).PerformClick()
                    CType(Caja(p, "btnBuscar"), Button).PerformClick()
                    Dim ventas = CType(Caja(p, "dgvVentas"), DataGridView)
                    Dim fila = ventas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = IdVentaE).Index
                    Prueba044CancelarFacturas.ClicEnCelda(ventas, 0, fila)
                    Dim productos = CType(Caja(p, "dgvProductos"), DataGridView)
                    Visto = {Caja(p, "tbCliente").Text, CDec(ventas(24, fila).Value).ToString("0"), CStr(ventas(27, fila).Value), CDec(productos(6, 0).Value).ToString("0"), (productos.Rows(0).DefaultCellStyle.BackColor = Color.OrangeRed).ToString}
                    Prueba044CancelarFacturas.ClicEnCelda(productos, 6, 0)
                    p.Close()
                End Sub)
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerCliDevDevolucion")
            Prueba046Catalogos.CuandoAbra("frmNotaDeCredito",
                Sub(d)
                    Caja(d, "tbCliente").Text = CStr(Cliente)
                    CType(Caja(d, "btnAgregarProducto"), Button).PerformClick()
                    d.Close()
                End Sub)
            CType(Caja(f, "btnNuevo"), Button).PerformClick()
            Assert.Equal({CStr(Cliente), "2", "P", "2", "True"}, Visto)
            Assert.Contains("No se permite modificar la cantidad a devolver", contestador.Mensajes.Last())
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' The list pages 50 notes at a time: a customer's 51 notes fill page 1 of 2, and the last,
    ''' previous and next buttons move between the pages.
    ''' </summary>
    <Fact>
    Public Sub LasNotasSeListanPorPaginas()
        Dim Cliente = Prueba044CancelarFacturas.Receptor("CLIENTE CON MUCHAS NOTAS")
        PruebaVentas.Consulta("INSERT INTO NotasDeCreditoE (FechaNDC, Almacen, Cliente, Descripcion, ImporteDevolucion) " &
                              "SELECT CURDATE() - INTERVAL seq DAY, 1, @v, CONCAT('NOTA ', seq), seq FROM seq_1_to_51", Cliente)
        Dim mdi = Prueba046Catalogos.MenuPrincipal()
        Dim f = Prueba046Catalogos.Abrir(mdi, "VenNDCDevolucion")
        CType(Caja(f, "chbUsarFechas"), CheckBox).Checked = False
        CType(Caja(f, "rbtnTodas"), RadioButton).Checked = True
        Caja(f, "tbCliente").Text = CStr(Cliente)
        Dim notas = CType(Caja(f, "dgvNotasDeCredito"), DataGridView)
        Dim Pagina = Function(boton As String)
                         CType(Caja(f, boton), Button).PerformClick()
                         Return $"{Caja(f, "tbPagina").Text}/{Caja(f, "tbPaginas").Text}:{notas.Rows.Count}:{notas(2, 0).Value}"
                     End Function
        Assert.Equal({"1/2:50:NOTA 1", "2/2:1:NOTA 51", "1/2:50:NOTA 1", "2/2:1:NOTA 51", "1/2:50:NOTA 1"},
                     {"btnBuscar", "btnFinal", "btnAtras", "btnAdelante", "btnInicio"}.Select(Pagina).ToArray())
        mdi.Dispose()
    End Sub
End Class
