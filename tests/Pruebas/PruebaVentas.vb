Imports Xunit
Imports Pruebas.Prueba046Catalogos
Imports Pruebas.Prueba056Caja

''' <summary>
''' The screens that work on sales already made (the sale viewer and its payment
''' breakdown, reprints, cancellations, exchanges, the cash cut). Each sale is written through the
''' same 042 procedures the till's code calls (clsMantOpCaja, clsMantPagos), on the MariaDB of
''' BaseDeDatos/iniciar.sh; the exchange of a line with VAT is of a sale made at the till.
''' </summary>
Public Class PruebaVentas
    Friend Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    Private Const Servidor As String = "SERVIDOR\INSTANCIA,1433"

    ''' <summary>The first row of a query on the store database, read straight from MariaDB, or Nothing.</summary>
    Friend Shared Function Consulta(sql As String, Optional valor As Object = Nothing) As Object()
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        Using cn As New MySqlConnector.MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@v", valor)
                Using lector = cmd.ExecuteReader()
                    If Not lector.Read() Then Return Nothing
                    Dim valores(lector.FieldCount - 1) As Object
                    lector.GetValues(valores)
                    Return valores
                End Using
            End Using
        End Using
    End Function

    ''' <summary>The stock of a product in warehouse 1 (the view the stock screens read).</summary>
    Private Shared Function Existencia(producto As String) As Decimal
        Dim fila = Consulta("SELECT COALESCE(SUM(PiezasExistencia), 0) FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = 1 AND Producto = @v", producto)
        Return CDec(fila(0))
    End Function

    ''' <summary>
    ''' A sale of till caja made now, as the till records it: the header (GrabarVenta), each line
    ''' (ConsecutivoVentaDetalle, then RegrabarVentaDetalle with quantity and price; lineas holds
    ''' product, quantity, price in turn) and one payment row per form (GrabarPago; pagos holds form,
    ''' amount in turn). Returns IdVentaE.
    ''' </summary>
    Friend Shared Function Venta(caja As Integer, lineas() As Object, pagos() As Object) As Integer
        Dim OpCaja As New clsALVIVIO.clsMantOpCaja
        Dim IdVentaE As Integer
        Dim total As Decimal = 0
        Using dr = OpCaja.GrabarVenta(Base, Servidor, Now, 1, caja, "MXN", 1D, "CAJERO1")
            dr.Read()
            IdVentaE = CInt(dr("IdVentaE"))
        End Using
        For i As Integer = 0 To lineas.Length - 1 Step 3
            Dim IdVentaD As Integer
            Using dr = OpCaja.ConsecutivoVentaDetalle(Base, Servidor, IdVentaE, CStr(lineas(i)))
                dr.Read()
                IdVentaD = CInt(dr("IdVentaD"))
            End Using
            OpCaja.RegrabarVentaDetalle(Base, Servidor, IdVentaE, IdVentaD, "PRODUCTO " & CStr(lineas(i)), CDec(lineas(i + 1)), "MXN", 1D,
                                        CDec(lineas(i + 2)), CDec(lineas(i + 2)), 0D, 1, "", 0, 0).Close()
            total += CDec(lineas(i + 1)) * CDec(lineas(i + 2))
        Next
        For i As Integer = 0 To pagos.Length - 1 Step 2
            Call New clsALVIVIO.clsMantPagos().GrabarPago(Base, Servidor, IdVentaE, 0, 1, caja, Now, "PUE", CStr(pagos(i)), "MXN", 1D,
                                                          total, total, CDec(pagos(i + 1)), CDec(pagos(i + 1)), "OP" & i).Close()
        Next
        Return IdVentaE
    End Function

    ''' <summary>
    ''' 061's breakdown in its host frmFormasDePago, opened as 051's viewer opens it: each payment
    ''' form of the sale is a line, and the paid total and change are worked out from them.
    ''' </summary>
    <Fact>
    Public Sub DesgloseDeFormasDePagoDeUnaVenta()
        Using contestador As New ContestadorDeMensajes
            Dim IdVentaE = Venta(7, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 200D, "04", 100D})
            Using f As New valbeLia.frmFormasDePago
                f.UcConsultaFDPAbonoVenta1.Servidor = Servidor
                f.UcConsultaFDPAbonoVenta1.BaseDeDatos = Base
                f.UcConsultaFDPAbonoVenta1.IdVentaE = IdVentaE
                f.UcConsultaFDPAbonoVenta1.IdAbonoE = 0
                f.UcConsultaFDPAbonoVenta1.MonedaNacional = "MXN"
                f.UcConsultaFDPAbonoVenta1.MonedaVenta = "MXN"
                f.UcConsultaFDPAbonoVenta1.InicializarControl()
                f.Show()
                Application.DoEvents()
                Dim dgv = CType(Prueba046Catalogos.Caja(f, "dgvPagos"), DataGridView)
                Assert.Equal({"01", "04"}, dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).ToArray())
                Assert.Equal("200.00", CStr(dgv.Rows(0).Cells(9).Value))
                Assert.Equal("250.00", Prueba046Catalogos.Caja(f, "tbMontoMN").Text)
                Assert.Equal("300.00", Prueba046Catalogos.Caja(f, "tbPagadoMN").Text)
                Assert.Equal("50.00", Prueba046Catalogos.Caja(f, "tbCambioMN").Text)
                ' Both currencies are the same: the sale-currency amounts stay hidden.
                Assert.False(Prueba046Catalogos.Caja(f, "tbPagado").Visible)
            End Using
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>The rows of a bound grid as "column=value" texts of the given columns, joined by "|".</summary>
    Private Shared Function Filas(dgv As DataGridView, ParamArray columnas() As String) As String
        Return String.Join("|", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", columnas.Select(Function(c) CDec(r.Cells(c).Value).ToString("0.00")))))
    End Function

    ''' <summary>
    ''' Ventas > Corte de caja: the till list of the warehouse opens from the menu; the cut of the
    ''' chosen till lists the day's sales and totals what was paid by payment form, named, the change given
    ''' in cash, and the services paid, and its printout holds those totals. A sale cancelled from the cut,
    ''' with its reason, leaves the sales and the totals and its pieces are back in stock; once the last
    ''' one is cancelled, no ticket is counted.
    ''' The movements report's menu item opens the same list, whose button opens the printout.
    ''' </summary>
    <Fact>
    Public Sub CorteDeCajaTotalizaLasVentasYSusPagos()
        Using contestador As New ContestadorDeMensajes
            Consulta("DELETE FROM Pagos WHERE Almacen = 1 AND Caja = 9")
            Consulta("DELETE FROM VentasD WHERE IdVentaE IN (SELECT IdVentaE FROM VentasE WHERE Almacen = 1 AND Caja = 9)")
            Consulta("DELETE FROM VentasE WHERE Almacen = 1 AND Caja = 9")
            Consulta("DELETE FROM PagosPOSE WHERE Almacen = 1 AND Caja = 9")
            Consulta("INSERT INTO PagosPOSE (FechaDePago, Almacen, Caja, Conceptos, ValorTotal, ValorTotalMN) VALUES (NOW(), 1, 9, 1, 40, 40)")
            Consulta("INSERT IGNORE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 9, 'CAJA 9')")
            Consulta("INSERT IGNORE INTO AVI015PRO (Producto, Descripcion) VALUES ('P1', 'PRODUCTO P1')")
            Dim A = Venta(9, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 200D, "04", 100D})
            Dim B = Venta(9, {"P1", 1D, 80D}, {"01", 100D})

            ' The branch's report prefix the sign-in leaves: none, the reports beside the program.
            GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("Prefijo").SetValue(Nothing, "")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista = Prueba046Catalogos.Abrir(mdi, "VenCorteDeCaja")
            Dim cajas = CType(Prueba046Catalogos.Caja(lista, "dgvCajas"), DataGridView)
            cajas.CurrentCell = cajas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = 9).Cells(0)
            Application.DoEvents()
            Assert.Equal("9", Prueba046Catalogos.Caja(lista, "tbCajaSeleccionada").Text)
            CType(Prueba046Catalogos.Caja(lista, "btnCorteDeCaja"), Button).PerformClick()
            Application.DoEvents()
            Dim corte = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmCorteDeCaja")
            Dim ventas = CType(Prueba046Catalogos.Caja(corte, "dgvVentas"), DataGridView)
            Dim totales = CType(Prueba046Catalogos.Caja(corte, "dgvTotalesVXFDP"), DataGridView)
            Assert.Equal({A, B}, ventas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray())
            Assert.Equal("330.00", Prueba046Catalogos.Caja(corte, "lblVentasRegistradas").Text)
            Assert.Equal("2", Prueba046Catalogos.Caja(corte, "lblTotalTickets").Text)
            ' Cash: 200 + 100 paid, 50 + 20 change; card: 100.
            Assert.Equal("300.00,70.00|100.00,0.00", Filas(totales, "Pagado", "Cambio"))
            Assert.Equal({"Efectivo", "Tarjeta de crédito"}, totales.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("DescripcionFDP").Value)).ToArray())
            Assert.Equal("40.00", Prueba046Catalogos.Caja(corte, "lblTotalServicios").Text)
            Assert.Empty(contestador.Mensajes)

            ' Corte: the cut's printout (shown, as the till list asks) holds the same totals.
            Dim impresos As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmReporteCorteDeCaja", Sub(f)
                                                                     impresos = PruebaReportes.Mostrado(f, "Totales")
                                                                     f.Close()
                                                                 End Sub)
            CType(Prueba046Catalogos.Caja(corte, "btnCorte"), Button).PerformClick()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"300|300|70|70", "100|100|0|0"}, impresos.Select(Function(r) String.Join("|", r.Split("|"c).Skip(5))).ToArray())

            ' Cancel B from the cut: confirmed, with its reason.
            ventas.CurrentCell = ventas.Rows(1).Cells(0)
            Application.DoEvents()
            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra("frmMotivoDeCancelacion", Sub(f)
                                                                      Prueba046Catalogos.Caja(f, "tbMotivo").Text = "ERROR DE CAPTURA"
                                                                      CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                                                                  End Sub)
            Dim antes = Existencia("P1")
            CType(Prueba046Catalogos.Caja(corte, "btnCancelaVenta"), Button).PerformClick()
            Assert.Contains("El ticket número [" & B & "] será cancelado", contestador.Mensajes(0))
            Assert.Contains("Proceso terminado correctamente", contestador.Mensajes.Last())
            Assert.Equal(1L, Convert.ToInt64(Consulta("SELECT OperacionCancelada FROM VentasE WHERE IdVentaE = @v", B)(0)))
            ' The piece sold in B is back in stock.
            Assert.Equal(antes + 1D, Existencia("P1"))
            Assert.Equal({A}, ventas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray())
            Assert.Equal("250.00", Prueba046Catalogos.Caja(corte, "lblVentasRegistradas").Text)
            Assert.Equal("200.00,50.00|100.00,0.00", Filas(totales, "Pagado", "Cambio"))

            ' Cancel A, the last sale of the day: no ticket is left.
            ventas.CurrentCell = ventas.Rows(0).Cells(0)
            Application.DoEvents()
            Prueba046Catalogos.CuandoAbra("frmMotivoDeCancelacion", Sub(f)
                                                                      Prueba046Catalogos.Caja(f, "tbMotivo").Text = "ERROR DE CAPTURA"
                                                                      CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                                                                  End Sub)
            CType(Prueba046Catalogos.Caja(corte, "btnCancelaVenta"), Button).PerformClick()
            Assert.Equal(0, ventas.Rows.Count)
            Assert.Equal("0", Prueba046Catalogos.Caja(corte, "lblTotalTickets").Text)
            corte.Dispose()

            ' Ventas > Reportes > Detalle de movimientos: the same list, with the movements button,
            ' which opens 084's movements printout of the chosen till.
            Dim movimientos = Prueba046Catalogos.Abrir(mdi, "VenRepDetalleDeMovimientos")
            Assert.False(Prueba046Catalogos.Caja(movimientos, "btnCorteDeCaja").Visible)
            cajas = CType(Prueba046Catalogos.Caja(movimientos, "dgvCajas"), DataGridView)
            cajas.CurrentCell = cajas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = 9).Cells(0)
            Dim abierto As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmDetalleDeMovimientos", Sub(f)
                                                                       abierto = f.Name
                                                                       f.Close()
                                                                   End Sub)
            CType(Prueba046Catalogos.Caja(movimientos, "btnMovimientosDeCaja"), Button).PerformClick()
            Assert.Equal("frmDetalleDeMovimientos", abierto)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Notas de crédito > Cambiar productos de una venta (and its twin under Terceros >
    ''' Clientes): the till's sales of the day are found, a sale's line is exchanged for another
    ''' product with the same quantity and price; an empty or unknown product is refused first.
    ''' </summary>
    <Fact>
    Public Sub CambiaUnProductoDeUnaVentaDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Consulta("INSERT IGNORE INTO AVI015PRO (Producto, Descripcion) VALUES ('CAM-ROJA', 'CAMISA ROJA'), ('CAM-AZUL', 'CAMISA AZUL'), ('GORRA', 'GORRA')")
            Consulta("DELETE FROM VentasD WHERE IdVentaE IN (SELECT IdVentaE FROM VentasE WHERE Almacen = 1 AND Caja = 8)")
            Consulta("DELETE FROM VentasE WHERE Almacen = 1 AND Caja = 8")
            Dim IdVentaE = Venta(8, {"CAM-ROJA", 2D, 100D, "GORRA", 1D, 50D}, {"01", 250D})

            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Assert.Equal("frmCambiarProductosVenta", Prueba046Catalogos.Abrir(mdi, "TerCliCambiarProductosDeUnaVenta").Name)
            Dim f = Prueba046Catalogos.Abrir(mdi, "VenNDCCambiarProductosDeUnaVenta")
            Prueba046Catalogos.Caja(f, "tbCaja").Text = "8"
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim ventas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView)
            Dim articulos = CType(Prueba046Catalogos.Caja(f, "dgvArticulos"), DataGridView)
            Assert.Equal({IdVentaE}, ventas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("IdVentaE").Value)).ToArray())
            ventas.CurrentCell = ventas.Rows(0).Cells(0)
            Application.DoEvents()
            Dim Productos = Function() String.Join(",", articulos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Producto").Value)))
            Assert.Equal("CAM-ROJA,GORRA", Productos())
            articulos.CurrentCell = articulos.Rows(0).Cells(0)

            Dim Cambiar = Sub(producto As String)
                              Prueba046Catalogos.Caja(f, "tbProductoNuevo").Text = producto
                              CType(Prueba046Catalogos.Caja(f, "btnCambiar"), Button).PerformClick()
                              Application.DoEvents()
                          End Sub
            Cambiar("")
            Assert.Contains("Capture el producto", contestador.Mensajes.Last())
            Cambiar("NO-EXISTE")
            Assert.Contains("No se encontró el producto [NO-EXISTE]", contestador.Mensajes.Last())
            Assert.Equal("CAM-ROJA,GORRA", Productos())

            Dim Roja = Existencia("CAM-ROJA"), Azul = Existencia("CAM-AZUL")
            contestador.Respuesta = DialogResult.Yes
            Cambiar("CAM-AZUL")
            Assert.Contains("se cambiará por [CAM-AZUL] CAMISA AZUL", contestador.Mensajes(contestador.Mensajes.Count - 2))
            Assert.Contains("El producto se cambió correctamente", contestador.Mensajes.Last())
            Assert.Equal("GORRA,CAM-AZUL", Productos())
            Dim linea = Consulta("SELECT Descripcion, Cantidad, Precio, Importe FROM VentasD WHERE IdVentaE = @v AND Producto = 'CAM-AZUL'", IdVentaE)
            Assert.Equal({CObj("CAMISA AZUL"), 2D, 100D, 200D}, linea.Select(Function(v) If(TypeOf v Is String, v, CObj(CDec(v)))).ToArray())
            Assert.Null(Consulta("SELECT Producto FROM VentasD WHERE IdVentaE = @v AND Producto = 'CAM-ROJA'", IdVentaE))
            ' The two pieces given back are in stock again, the two taken are out.
            Assert.Equal({Roja + 2D, Azul - 2D}, {Existencia("CAM-ROJA"), Existencia("CAM-AZUL")})
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A till's cash sale of two of a product with VAT (232.00, 32.00 of it VAT) exchanged at Ventas > Notas de
    ''' crédito > Cambiar productos de una venta for another product with VAT: the new line carries the 32.00 VAT
    ''' that sp_DatosVentaDetalle (the invoice's) reads, and no tax row is left on the deleted line.
    ''' </summary>
    <Fact>
    Public Sub UnProductoCambiadoConservaSuIVA()
        Dim prefijo As String = "VX" & (Now.Ticks Mod 100000000)
        NuevosProductosConIVAYKit(prefijo)
        NuevosProductosConIVAYKit(prefijo & "N")
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    Capturar(uc, prefijo & "I", "2")
                    Dim IdVentaE = CInt(Caja(uc, "tbIdVentaE").Text)
                    Esperar("SELECT SUM(Importe) * 1E0 FROM VentasDImpuestos WHERE IdVentaE = @v", IdVentaE, "32")
                    CuandoAbra("frmCapturaDePagos", Sub(p)
                                                        Caja(p, "tbImporteMN").Text = "232"
                                                        CuandoAbra("frmSeleccionDeImpresion", Sub(i) CType(Caja(i, "btnNada"), Button).PerformClick())
                                                        CType(Caja(p, "btnRegistrar"), Button).PerformClick()
                                                        If p.Visible Then Teclear(Caja(p, "UcCapturaDePagos1"), Nothing, ChrW(27))
                                                    End Sub)
                    CType(Caja(uc, "btnRegistrar"), Button).PerformClick()

                    ' This start-up's main window (the last opened: an earlier test's may still be open, hidden).
                    Dim f = Abrir(Application.OpenForms.OfType(Of ALVIVIO.mdiMenuPrincipal).Last(), "VenNDCCambiarProductosDeUnaVenta")
                    Sesion.Escribir(Caja(f, "tbCaja"), CStr(Consulta("SELECT Caja FROM VentasE WHERE IdVentaE = @v", IdVentaE)(0)))
                    CType(Caja(f, "btnBuscar"), Button).PerformClick()
                    Application.DoEvents()
                    ' The till's sales of the day may hold an earlier test's: this sale's row is clicked.
                    Dim ventas = CType(Caja(f, "dgvVentas"), DataGridView)
                    Prueba044CancelarFacturas.ClicEnCelda(ventas, 0, ventas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = IdVentaE).Index)
                    Dim articulos = CType(Caja(f, "dgvArticulos"), DataGridView)
                    articulos.CurrentCell = articulos.Rows(0).Cells(0)
                    Sesion.Escribir(Caja(f, "tbProductoNuevo"), prefijo & "NI")
                    CType(Caja(f, "btnCambiar"), Button).PerformClick()
                    Assert.Contains("El producto se cambió correctamente", contestador.Mensajes.Last())
                    Dim Detalle As New DataTable
                    Detalle.Load(New clsALVIVIO.clsMantOpCaja().DatosVentaDetalle(Base, Servidor, IdVentaE))
                    Assert.Equal({$"{prefijo}NI 32.00"}, Detalle.Rows.Cast(Of DataRow).Select(Function(r) $"{r("Producto")} {CDec(r("TotalImpuestosTrasladados")):0.00}").ToArray())
                    Assert.Null(Consulta("SELECT IdVentaD FROM VentasDImpuestos i WHERE IdVentaE = @v AND NOT EXISTS (SELECT 1 FROM VentasD d WHERE d.IdVentaD = i.IdVentaD)", IdVentaE))
                    f.Dispose()
                End Sub, capturar:=False)
        End Using
    End Sub

    ''' <summary>A quotation of quoting station 5 as the station records it (header, then each line).</summary>
    Private Shared Function Cotizacion(fecha As Date, lineas() As Object) As Integer
        Dim Cotizaciones As New clsAVI7N.clsMantCotizaciones
        Dim IdCotizacionE As Integer
        Using dr = Cotizaciones.GrabarCotizacion(Base, Servidor, fecha, 1, 5, "MXN", 1D, "CAJERO1")
            dr.Read()
            IdCotizacionE = CInt(dr("IdCotizacionE"))
        End Using
        For i As Integer = 0 To lineas.Length - 1 Step 3
            Dim IdDetalle As Integer
            Using dr = Cotizaciones.ConsecutivoCotizacionDetalle(Base, Servidor, IdCotizacionE, CStr(lineas(i)))
                dr.Read()
                IdDetalle = CInt(dr("IdDetalle"))
            End Using
            Cotizaciones.RegrabarCotizacionDetalle(Base, Servidor, IdCotizacionE, IdDetalle, "PRODUCTO " & CStr(lineas(i)), CDec(lineas(i + 1)), "MXN", 1D,
                                                   CDec(lineas(i + 2)), CDec(lineas(i + 2)), 0D, 1, "", 0, 0).Close()
        Next
        Return IdCotizacionE
    End Function

    ''' <summary>
    ''' Ventas > Reimprimir cotizaciones: the warehouse's quotations are listed newest first with
    ''' their amount, the date filter leaves out yesterday's, a customer number that is not a number
    ''' is refused, and the selected quotation is shown in the quoting station's printout.
    ''' </summary>
    <Fact>
    Public Sub ReimprimeUnaCotizacionDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim Ayer = Cotizacion(Now.AddDays(-1), {"P1", 3D, 10D})
            Dim Hoy = Cotizacion(Now, {"P1", 1D, 100D, "P2", 2D, 25D})

            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "VenReimprimirCotizaciones")
            Dim dgv = CType(Prueba046Catalogos.Caja(f, "dgvCotizaciones"), DataGridView)
            Dim Listadas = Function() dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("IdCotizacionE").Value)).ToList()
            Assert.Equal({Hoy, Ayer}, Listadas().Take(2).ToArray())
            Assert.Equal({150D, 30D}, dgv.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) CDec(r.Cells("Importe").Value)).ToArray())

            CType(Prueba046Catalogos.Caja(f, "chbIncluirFechas"), CheckBox).Checked = True
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Assert.Contains(Hoy, Listadas())
            Assert.DoesNotContain(Ayer, Listadas())

            Prueba046Catalogos.Caja(f, "tbCliente").Text = "X1"
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Assert.Contains("El número de cliente no es válido", contestador.Mensajes.Last())
            Prueba046Catalogos.Caja(f, "tbCliente").Text = ""

            ' Reimprimir shows the quotation's full page in 078's quotation window.
            Dim lineas As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmRptCotizaciones", Sub(v)
                                                                  lineas = PruebaReportes.Mostrado(v, "Cotizacion")
                                                                  v.Close()
                                                              End Sub)
            dgv.CurrentCell = dgv.Rows(Listadas().IndexOf(Hoy)).Cells(0)
            CType(Prueba046Catalogos.Caja(f, "btnReimprimir"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal({"P1|PRODUCTO P1|1|100|100", "P2|PRODUCTO P2|2|25|50"}, lineas.Select(Function(r) String.Join("|", r.Split("|"c).Skip(11))).ToArray())
            mdi.Dispose()
        End Using
    End Sub
End Class
