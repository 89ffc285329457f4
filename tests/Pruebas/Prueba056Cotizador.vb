Imports Xunit
Imports Pruebas.Prueba046Catalogos
Imports Pruebas.Prueba056Caja

''' <summary>
''' The quoting station (056 ucCotizador in 046's frmCotizador), opened from Ventas > Cotizar with
''' 081's frmAbrirCotizador, on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba056Cotizador

    ''' <summary>Ventas > Cotizar: the station picked in 081's dialog (antes, if given, acts on it and its number first), then frmCotizador.</summary>
    Friend Shared Function AbrirCotizador(mdi As Form, Optional antes As Action(Of Form, Integer) = Nothing) As Form
        Dim numero As Integer = CInt(Now.Ticks Mod 800) + 100
        Consulta("DELETE FROM AVI024COT WHERE Almacen = 1 AND Cotizador = @v", numero)
        Consulta("INSERT INTO AVI024COT (Almacen, Cotizador, Descripcion, ImpresoraTickets1, ITT58, UsarBascula) VALUES (1, @v, 'COTIZADOR DE PRUEBA', 'TICKETS', 1, 0)", numero)
        SaveSetting("GARLERA7", "AJUSTES", "CFGPRT", Format(Now, "yyyy-MM-dd"))
        CuandoAbra("frmAbrirCotizador", Sub(d)
                                            Dim dgv = CType(Caja(d, "dgvCotizadores"), DataGridView)
                                            dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = numero).Cells(1)
                                            Application.DoEvents()
                                            If antes IsNot Nothing Then antes(d, numero)
                                            CType(Caja(d, "btnAbrirCotizador"), Button).PerformClick()
                                        End Sub)
        Dim item = CType(mdi.GetType().GetProperty("VenCotizar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
        item.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmCotizador")
    End Function

    ''' <summary>The session as the start-up leaves it, with the generic customer the quoter starts with.</summary>
    Private Shared Function Sesion() As Form
        Prueba056Caja.GenericoDelAlmacen()
        Dim mdi = MenuPrincipal()
        Consulta("INSERT IGNORE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) VALUES ('USD', CURDATE(), 17.5, 18, 17.75)")
        Return mdi
    End Function

    Private Shared Sub Cerrar(mdi As Form)
        For Each ventana In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmCotizador").ToList()
            ventana.Dispose()
        Next
        mdi.Close()
        mdi.Dispose()
    End Sub

    ''' <summary>
    ''' A quotation of two products with 16% VAT in their list prices (87.00 once, 116.00 twice), captured
    ''' by code with their quantities, is totalled and written with its two lines; registered, its printout
    ''' shows them; looked up again through the quotation search, it comes back on screen with its lines
    ''' and the sub total, taxes and total it was captured with; a line's discount, left or given, keeps
    ''' its VAT or works it out anew.
    ''' </summary>
    <Fact>
    Public Sub DosProductosSeCotizanYLaCotizacionSeRecupera()
        Dim a As String = "QA" & (Now.Ticks Mod 100000000)
        Dim b As String = "QB" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 87D)
        NuevoProducto(b, 116D)
        ConIVA(a)
        ConIVA(b)
        Using contestador As New ContestadorDeMensajes
            contestador.Respuesta = DialogResult.Yes
            Dim mdi = Sesion()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                Dim captura = Caja(uc, "tbCaptura")
                Dim precio = Caja(uc, "cboPrecio")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Teclear(captura, a)
                Teclear(captura, "1")
                Teclear(precio, Nothing)
                Teclear(captura, b)
                Teclear(captura, "2")
                Teclear(precio, Nothing)
                Dim Totales = Function() String.Join(" ", {"tbSubTotal", "tbImpuestos", "tbTotal"}.Select(Function(x) Caja(uc, x).Text))
                Assert.Equal("275.00 44.00 319.00", Totales())

                ' The lines are written in the background (clsRegistrarProductoSP).
                Dim IdCotizacionE = CInt(Caja(uc, "tbIdCotizacion").Text)
                Dim limite = Now.AddSeconds(20)
                While Now < limite AndAlso CInt(Consulta("SELECT COUNT(*) FROM CotizacionesD WHERE IdCotizacionE = @v AND Cantidad > 0", IdCotizacionE)(0)) < 2
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                Assert.Equal({CObj(1D), CObj(87D)}, Consulta($"SELECT Cantidad, Precio FROM CotizacionesD WHERE IdCotizacionE = {IdCotizacionE} AND Producto = @v", a).Select(Function(x) CObj(CDec(x))).ToArray())
                Assert.Equal({CObj(2D), CObj(116D)}, Consulta($"SELECT Cantidad, Precio FROM CotizacionesD WHERE IdCotizacionE = {IdCotizacionE} AND Producto = @v", b).Select(Function(x) CObj(CDec(x))).ToArray())

                ' Registered (Enter on the empty capture box) as a full-page printout (078).
                Dim lineas As String() = Nothing
                CuandoAbra("frmSeleccionDeCotizacion", Sub(d) CType(Caja(d, "btnHoja"), Button).PerformClick())
                CuandoAbra("frmRptCotizaciones", Sub(f)
                                                     lineas = PruebaReportes.Mostrado(f, "Cotizacion")
                                                     f.Close()
                                                 End Sub)
                Teclear(captura, "")
                Assert.Equal(2, lineas.Length)
                Assert.Equal(0, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)

                ' The first line's purchase number equal to the second line's id, as two counters come to be.
                Consulta($"UPDATE CotizacionesD SET IdCompraE = (SELECT IdCotizacionD FROM (SELECT IdCotizacionD FROM CotizacionesD WHERE IdCotizacionE = {IdCotizacionE} AND Producto = @v) x) WHERE IdCotizacionE = {IdCotizacionE} AND Producto <> @v", b)
                ' Recalled through the quotation search, newest first.
                CuandoAbra("frmBuscarCotizacion", Sub(d)
                                                      CType(Caja(d, "rbtnFechas"), RadioButton).Checked = True
                                                      CType(Caja(d, "btnBuscar"), Button).PerformClick()
                                                      Application.DoEvents()
                                                      CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                                  End Sub)
                CType(Caja(uc, "btnCotizacion"), Button).PerformClick()
                Application.DoEvents()
                Dim rejilla = CType(Caja(uc, "dgvCaja"), DataGridView)
                Assert.Equal({a, b}, rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                Assert.Equal({"87.00", "232.00"}, rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(17).Value)).ToArray())
                Assert.Equal("275.00 44.00 319.00", Totales())
                Assert.Equal("3.000", Caja(uc, "tbArticulos").Text)
                Assert.Equal(CStr(IdCotizacionE), Caja(uc, "tbCotizacionRegistrada").Text)

                ' The second line's discount left with Esc keeps its VAT of 16.00 a piece; 16.00 off
                ' its price leaves 100.00, whose VAT is worked out at the rate recalled with it.
                Dim descuento = rejilla.Columns("dgvDescuento").Index
                CuandoAbra("frmDescuento", Sub(d) Teclear(d, Nothing, ChrW(27)))
                Prueba044CancelarFacturas.ClicEnCelda(rejilla, descuento, 1)
                Assert.Equal("16.00", CStr(rejilla.Rows(1).Cells(15).Value))
                CuandoAbra("frmDescuento", Sub(d) Global.Pruebas.Sesion.Escribir(Caja(d, "tbImporteDescuentoMN"), "16", ChrW(13)))
                Prueba044CancelarFacturas.ClicEnCelda(rejilla, descuento, 1)
                Assert.Equal("13.793103", CStr(rejilla.Rows(1).Cells(15).Value))
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' 10% off a whole quotation (the discount button, the percentage typed) of a product with 16% VAT
    ''' at 116.00 and one without at 20.00: each line keeps its own VAT, 14.40 of the first's 104.40.
    ''' </summary>
    <Fact>
    Public Sub UnDescuentoALaCotizacionDejaACadaRenglonSuIVA()
        Dim prefijo As String = "QR" & (Now.Ticks Mod 100000000)
        NuevosProductosConIVAYKit(prefijo)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Sesion()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Capturar(uc, prefijo & "I", "1")
                Capturar(uc, prefijo & "KA", "1")
                Esperar("SELECT COUNT(*) FROM CotizacionesD WHERE IdCotizacionE = @v AND Cantidad > 0", CInt(Caja(uc, "tbIdCotizacion").Text), "2")
                CuandoAbra("frmPorcentajeDescuento", Sub(d) Global.Pruebas.Sesion.Escribir(Caja(d, "tbDescuento"), "10", ChrW(13)))
                CType(Caja(uc, "btnDescuento"), Button).PerformClick()
                Assert.Equal("122.40 14.40", Caja(uc, "tbTotal").Text & " " & Caja(uc, "tbImpuestos").Text)
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' With Manual unticked, a product's code and quantity typed in a new quotation are priced from its
    ''' list at once, and the quotation is written with that line.
    ''' </summary>
    <Fact>
    Public Sub SinManualElProductoTecleadoQuedaEnLaCotizacion()
        Dim a As String = "QM" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Sesion()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                CType(Caja(uc, "chbProcesarManual"), CheckBox).Checked = False
                Global.Pruebas.Sesion.Escribir(Caja(uc, "tbCaptura"), a, ChrW(13))
                Global.Pruebas.Sesion.Escribir(Caja(uc, "tbCaptura"), "2", ChrW(13))
                Assert.Equal("30.00", Caja(uc, "tbTotal").Text)
                Dim IdCotizacionE = CInt(Caja(uc, "tbIdCotizacion").Text)
                Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM CotizacionesE WHERE IdCotizacionE = @v", IdCotizacionE)(0)))
                Assert.Equal($"{a} 2 15", Esperar("SELECT GROUP_CONCAT(CONCAT_WS(' ', Producto, Cantidad * 1E0, Precio * 1E0)) FROM CotizacionesD WHERE IdCotizacionE = @v", IdCotizacionE, $"{a} 2 15"))
            Finally
                SaveSetting("AVI7", "OPVIS", "manual", "1")
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A customer with price list 2 assigned, typed in a new quotation, is quoted a product at list 2's price
    ''' (12.00, where the other lists ask 15.00).
    ''' </summary>
    <Fact>
    Public Sub UnClienteConListaAsignadaSeCotizaAlPrecioDeEsaLista()
        Dim a As String = "QL" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        Consulta("UPDATE AVI015PLP SET Precio = 12 WHERE Producto = @v AND Lista = 2", a)
        Dim cliente = ClienteDeLaLista2()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Sesion()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Global.Pruebas.Sesion.Escribir(Caja(uc, "tbCliente"), CStr(cliente), ChrW(13))
                Capturar(uc, a, "2")
                Assert.Equal("24.00", Caja(uc, "tbTotal").Text)
                Dim IdCotizacionE = CInt(Caja(uc, "tbIdCotizacion").Text)
                Assert.Equal("2 12 2", Esperar("SELECT CONCAT_WS(' ', Cantidad * 1E0, Precio * 1E0, ListaDePrecios) FROM CotizacionesD WHERE IdCotizacionE = @v", IdCotizacionE, "2 12 2"))
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Seleccionar impresoras in 081's dialog records the station's printers (no ticket printer,
    ''' after the test print is declined) and the station opens with them.
    ''' </summary>
    <Fact>
    Public Sub LasImpresorasElegidasQuedanEnElCotizador()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.No}
            Dim mdi = Sesion(), numero As Integer
            Try
                AbrirCotizador(mdi, Sub(d, n)
                                        numero = n
                                        CuandoAbra("frmSeleccionarImpresora", Sub(s)
                                                                                   CType(Caja(s, "cmbImpresoraT1"), ComboBox).Text = "Ninguna"
                                                                                   CType(Caja(s, "btnRegistrar"), Button).PerformClick()
                                                                               End Sub)
                                        CType(Caja(d, "btnSeleccionarImpresoras"), Button).PerformClick()
                                        Application.DoEvents()
                                    End Sub)
                Assert.Contains(contestador.Mensajes, Function(m) m.Contains("impresion de prueba"))
                Assert.Equal({CObj(DBNull.Value), CObj(DBNull.Value)}, Consulta("SELECT ImpresoraTickets1, TipoDeImpresoraTT FROM AVI024COT WHERE Almacen = 1 AND Cotizador = @v", numero))
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A product whose purchase line has no SAT product key is refused with its message: no line
    ''' goes to the grid and no quotation is written.
    ''' </summary>
    <Fact>
    Public Sub UnProductoSinClaveSATNoSeCotiza()
        Dim a As String = "QS" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        Consulta("UPDATE AVI014COMD SET ClaveProdServ = NULL WHERE Producto = @v", a)
        Dim antes = CInt(Consulta("SELECT COUNT(*) FROM CotizacionesE")(0))
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Teclear(Caja(uc, "tbCaptura"), a)
                Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Clave de Producto o Servicio"))
                Assert.Equal(0, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)
                Assert.Equal(antes, CInt(Consulta("SELECT COUNT(*) FROM CotizacionesE")(0)))
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A product's code typed in a new quotation and left with Esc before any line is captured: the
    ''' capture is emptied and the quotation stays with no line.
    ''' </summary>
    <Fact>
    Public Sub UnCodigoDejadoConEscAntesDelPrimerRenglonSeLimpia()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Teclear(Caja(uc, "tbCaptura"), "QE1", ChrW(27))
                Assert.Equal("", Caja(uc, "tbCaptura").Text)
                Assert.Equal(0, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A salesperson typed in a new quotation (his number and Enter) shows his name (sp_DatosVendedor,
    ''' through 089's BuscarInformacionDelVendedor), and the quotation of a product is written with him.
    ''' </summary>
    <Fact>
    Public Sub ElVendedorTecleadoQuedaEnLaCotizacion()
        Dim a As String = "QV" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        Dim vendedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI085EMP (Nombre, ApellidoPaterno, PorcentajeComision) VALUES ('VENDEDOR', 'DE MOSTRADOR', 2); SELECT LAST_INSERT_ID()"))
        ' The store's generic customer, with whom a quotation starts.
        Prueba056Caja.GenericoDelAlmacen()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Prueba057Compras.Iniciar()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                Dim captura = Caja(uc, "tbCaptura")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Pruebas.Sesion.Escribir(Caja(uc, "tbVendedor"), CStr(vendedor), ChrW(13))
                Assert.Equal("VENDEDOR DE MOSTRADOR", Caja(uc, "tbVendedorNombre").Text.Trim())
                Teclear(captura, a)
                Teclear(captura, "2")
                Teclear(Caja(uc, "cboPrecio"), Nothing)
                Dim IdCotizacionE = CInt(Caja(uc, "tbIdCotizacion").Text)
                Dim limite = Now.AddSeconds(20)
                While Now < limite AndAlso CInt(Consulta("SELECT COUNT(*) FROM CotizacionesD WHERE IdCotizacionE = @v AND Cantidad > 0", IdCotizacionE)(0)) < 1
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                Assert.Equal(vendedor, CInt(Consulta("SELECT Vendedor FROM CotizacionesE WHERE IdCotizacionE = @v", IdCotizacionE)(0)))
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' After the start-up, a quotation of two products. Part of the second one's code, which matches
    ''' no product, opens the product search with what was typed, listing that product with its stock;
    ''' left with Escape, the quoter is given back with nothing captured and the product is captured by
    ''' its code. The first line, deleted from the quotation (its delete button, confirmed), leaves it
    ''' and the screen.
    ''' </summary>
    <Fact>
    Public Sub UnProductoSeBuscaYUnRenglonBorradoSaleDeLaCotizacion()
        Dim a As String = "QA" & (Now.Ticks Mod 100000000)
        Dim b As String = "QB" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        NuevoProducto(b, 40D)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Global.Pruebas.Sesion.Iniciar()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                Dim captura = Caja(uc, "tbCaptura")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Dim listado As String = Nothing
                CuandoAbra("frmBuscarPorProducto", Sub(d)
                                                         Dim fila = CType(Caja(d, "dgvProductos"), DataGridView).Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = b)
                                                         listado = $"{fila.Cells(0).Value}|{fila.Cells(1).Value}|{CInt(fila.Cells(4).Value)}"
                                                         Teclear(d, Nothing, ChrW(27))
                                                     End Sub)
                Global.Pruebas.Sesion.Escribir(captura, b.Substring(0, b.Length - 1), ChrW(13))
                Assert.Equal($"{b}|PRODUCTO {b}|10", listado)
                Assert.True(uc.FindForm().Enabled)
                Assert.Equal(0, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)
                For Each renglon In {(a, "2"), (b, "3")}
                    Global.Pruebas.Sesion.Escribir(captura, renglon.Item1, ChrW(13))
                    Global.Pruebas.Sesion.Escribir(captura, renglon.Item2, ChrW(13))
                    Teclear(Caja(uc, "cboPrecio"), Nothing)
                Next
                Assert.Equal("150.00", Caja(uc, "tbTotal").Text)

                Dim IdCotizacionE = CInt(Caja(uc, "tbIdCotizacion").Text)
                Dim limite = Now.AddSeconds(20)
                While Now < limite AndAlso CInt(Consulta("SELECT COUNT(*) FROM CotizacionesD WHERE IdCotizacionE = @v AND Cantidad > 0", IdCotizacionE)(0)) < 2
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                Dim rejilla = CType(Caja(uc, "dgvCaja"), DataGridView)
                Dim renglonA = rejilla.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = a).Index
                Prueba044CancelarFacturas.ClicEnCelda(rejilla, rejilla.Columns("dgvBorrar").Index, renglonA)
                Assert.Contains(contestador.Mensajes, Function(m) m.Contains("será eliminado de la cuenta"))
                Assert.Equal(b, CStr(Consulta("SELECT GROUP_CONCAT(Producto) FROM CotizacionesD WHERE IdCotizacionE = @v", IdCotizacionE)(0)))
                Assert.Equal({b}, rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                Assert.Equal("120.00", Caja(uc, "tbTotal").Text)
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' After the start-up, a word of a product's description typed in a new quotation (MARTILLO), which is no
    ''' product's code, opens the product search; the product picked there and its quantity typed add its line
    ''' to the quotation, and the quoter is given back.
    ''' </summary>
    <Fact>
    Public Sub UnProductoBuscadoPorSuDescripcionSeCotiza()
        Dim a As String = "QD" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        Consulta("UPDATE AVI015PRO SET Descripcion = CONCAT('MARTILLO ', Producto) WHERE Producto = @v", a)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Sesion()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                ElegirAlBuscar(a)
                Capturar(uc, "MARTILLO", "2")
                Assert.True(uc.FindForm().Enabled)
                Assert.Equal("30.00", Caja(uc, "tbTotal").Text)
                Assert.Equal($"{a} 2", Esperar("SELECT GROUP_CONCAT(CONCAT_WS(' ', Producto, Cantidad * 1E0)) FROM CotizacionesD WHERE IdCotizacionE = @v", CInt(Caja(uc, "tbIdCotizacion").Text), $"{a} 2"))
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' After the start-up, a product with VAT and one with serial numbers quoted: the serial dialog lists the
    ''' unsold ones; the quotation is written with the serial picked and the VAT of its line (32.00 of 2 at
    ''' 116.00, on the line's 232.00). List 2 typed and the quotation reprocessed prices the lines anew (2 at 58.00
    ''' and 10.00): that VAT is replaced by 16.00 on 116.00. A kit then quoted is written with the two sub-products chosen.
    ''' </summary>
    <Fact>
    Public Sub LosImpuestosSeriesYSubProductosQuedanEnLaCotizacion()
        Dim prefijo As String = "QT" & (Now.Ticks Mod 100000000)
        NuevosProductosConIVAYKit(prefijo)
        NuevoProductoConSeries(prefijo & "S")
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            ' Lists 1 and 2 offered as price options, so that list 2 is one the quoter accepts.
            Dim mdi = Prueba096Clientes.MenuPrincipal()
            Try
                Dim uc = Caja(AbrirCotizador(mdi), "UcCotizador1")
                CType(Caja(uc, "btnNuevaCotizacion"), Button).PerformClick()
                Capturar(uc, prefijo & "I", "2")
                Assert.Equal("1001,1002", CapturarConSerie(uc, prefijo & "S"))
                Dim IdCotizacionE = CInt(Caja(uc, "tbIdCotizacion").Text)
                Dim Impuestos = "SELECT GROUP_CONCAT(CONCAT_WS(' ', TipoDeImpuesto, ClaveImpuesto, Tasa * 1E0, Importe * 1E0, Base * 1E0)) FROM CotizacionesDImpuestos WHERE IdCotizacionE = @v"
                Assert.Equal("T 002 16 32 232", Esperar(Impuestos, IdCotizacionE, "T 002 16 32 232"))
                Assert.Equal("1002", Esperar("SELECT GROUP_CONCAT(NumeroDeSerie) FROM CotizacionesD WHERE IdCotizacionE = @v", IdCotizacionE, "1002"))

                Global.Pruebas.Sesion.Escribir(Caja(uc, "tbListaDePrecios"), "2")
                CType(Caja(uc, "btnReprocesar"), Button).PerformClick()
                Assert.Equal("126.00", Caja(uc, "tbTotal").Text)
                Assert.Equal("T 002 16 16 116", Esperar(Impuestos, IdCotizacionE, "T 002 16 16 116"))

                Caja(uc, "tbListaDePrecios").Text = ""
                Capturar(uc, prefijo & "K", "1", kit:=True)
                Assert.Equal($"{prefijo}KA 1,{prefijo}KB 2", Esperar("SELECT GROUP_CONCAT(CONCAT(Producto, ' ', Cantidad * 1E0) ORDER BY Producto) FROM CotizacionesDSP WHERE IdCotizacionE = @v", IdCotizacionE, $"{prefijo}KA 1,{prefijo}KB 2"))
            Finally
                Cerrar(mdi)
            End Try
        End Using
    End Sub
End Class
