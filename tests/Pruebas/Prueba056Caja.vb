Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' The till (056 ucCaja in 046's frmCaja), opened from Ventas > Operar caja with 102's till and
''' float dialogs, on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba056Caja

    ''' <summary>Types a text in a box and presses a key on it, as the cashier does.</summary>
    Friend Shared Sub Teclear(caja As Control, texto As String, Optional tecla As Char = ChrW(13))
        If texto IsNot Nothing Then caja.Text = texto
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(tecla)})
        Application.DoEvents()
    End Sub

    ''' <summary>A new till of warehouse 1 with a ticket printer, not yet opened today.</summary>
    Private Shared Function NuevaCaja() As Integer
        Dim numero As Integer = CInt(Now.Ticks Mod 800) + 100
        Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("DELETE FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, ImpresoraTickets1, ITT58) VALUES (1, @v, 'CAJA DE PRUEBA', 'TICKETS', 1)", numero)
        Return numero
    End Function

    ''' <summary>A new generic customer, configured as warehouse 1's (recorded first, as the start-up records it).</summary>
    Friend Shared Sub GenericoDelAlmacen()
        Global.Pruebas.Sesion.RegistrarLaMatriz()
        Dim generico As Integer = CInt(Consulta("SELECT IFNULL(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
        Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, RFC, ClaveRegimenFiscal, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v, 'PUBLICO EN GENERAL', 'XAXX010101000', '616', 'MEX', 'JAL', '039', 'CAJERO1', NOW())", generico)
        Consulta("UPDATE AVI002ALM SET ClienteGenerico = @v WHERE Almacen = 1", generico)
    End Sub

    ''' <summary>A product bought (ten pieces at 2.00, a presentation whose quantity the till asks) with its price in every list.</summary>
    Friend Shared Sub NuevoProducto(producto As String, precio As Decimal)
        Consulta("INSERT INTO AVI015PRO (Producto, Descripcion) VALUES (@v, CONCAT('PRODUCTO ', @v))", producto)
        Consulta("INSERT INTO AVI009PRE (Descripcion, `Permitir cambiar cantidad de producto`, Usuario) SELECT 'PIEZA', 1, 'CAJERO1' FROM DUAL " &
                 "WHERE NOT EXISTS (SELECT 1 FROM AVI009PRE WHERE Descripcion = 'PIEZA' AND `Permitir cambiar cantidad de producto`)")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES (1, 1, NOW())")
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, ClaveUnidad, Presentacion, Cantidad, Costo, Importe) " &
                 "SELECT MAX(IdCompraE), @v, CONCAT('PRODUCTO ', @v), '31161500', 'H87', (SELECT MAX(Presentacion) FROM AVI009PRE WHERE Descripcion = 'PIEZA' AND `Permitir cambiar cantidad de producto`), 10, 2, 20 FROM AVI014COM", producto)
        Consulta($"INSERT INTO AVI015PLP (Producto, Lista, Precio) SELECT @v, Lista, {precio} FROM AVI014PLP", producto)
    End Sub

    ''' <summary>16% VAT transferred in every list of the product's purchase lines.</summary>
    Friend Shared Sub ConIVA(producto As String)
        Consulta("INSERT INTO AVI014COMDI (IdCompraE, IdCompraD, Lista, TipoDeImpuesto, Porcentaje) SELECT d.IdCompraE, d.IdCompraD, l.Lista, 'T', 16 FROM AVI014COMD d, AVI014PLP l WHERE d.Producto = @v", producto)
    End Sub

    ''' <summary>
    ''' For a sale or quotation: a product priced 116.00 (58.00 in list 2) with 16% VAT transferred in every
    ''' list (prefijo + "I"), and a kit at 20.00 of two bought products that asks their quantities when sold
    ''' (prefijo + "K", made of prefijo + "KA" and prefijo + "KB").
    ''' </summary>
    Friend Shared Sub NuevosProductosConIVAYKit(prefijo As String)
        For Each p In {"I", "K", "KA", "KB"}
            NuevoProducto(prefijo & p, If(p = "I", 116D, 20D))
        Next
        Consulta("UPDATE AVI015PLP SET Precio = 58 WHERE Producto = @v AND Lista = 2", prefijo & "I")
        ConIVA(prefijo & "I")
        Consulta("UPDATE AVI014COMD SET KitArmado = 1, RequiereSP = 1, CantidadSP = 2 WHERE Producto = @v", prefijo & "K")
        Consulta("INSERT INTO AVI014COMDSP (IdCompraE, IdCompraD, Producto, Cantidad) SELECT IdCompraE, IdCompraD, CONCAT(Producto, 'A'), 1 FROM AVI014COMD WHERE Producto = @v " &
                 "UNION ALL SELECT IdCompraE, IdCompraD, CONCAT(Producto, 'B'), 1 FROM AVI014COMD WHERE Producto = @v", prefijo & "K")
    End Sub

    ''' <summary>A product bought at 10.00 with serial numbers 1000 (sold), 1001 and 1002, whose presentation lets its description be changed.</summary>
    Friend Shared Sub NuevoProductoConSeries(producto As String)
        NuevoProducto(producto, 10D)
        Consulta("INSERT INTO AVI009PRE (Descripcion, `Permitir cambiar cantidad de producto`, `Permitir cambiar descripcion del producto`, Usuario) VALUES ('PIEZA CON SERIE', 1, 1, 'CAJERO1')")
        Consulta("UPDATE AVI014COMD SET Presentacion = (SELECT MAX(Presentacion) FROM AVI009PRE) WHERE Producto = @v", producto)
        Consulta("INSERT INTO AVI014COMDSeries (IdCompraE, IdCompraD, NumeroDeSerie, Vendido) SELECT IdCompraE, IdCompraD, s.n, s.n = '1000' " &
                 "FROM AVI014COMD, (SELECT '1000' AS n UNION SELECT '1001' UNION SELECT '1002') s WHERE Producto = @v", producto)
    End Sub

    ''' <summary>
    ''' Captures such a product as a user does: its code, its description as offered, then serial 1002 picked
    ''' (Enter) from the list the serial dialog shows, which it returns; one piece at the offered price.
    ''' </summary>
    Friend Shared Function CapturarConSerie(uc As Control, producto As String) As String
        Dim series As String = Nothing
        CuandoAbra("frmNumDeSerie", Sub(d)
                                        Dim lista = CType(d.Controls(0).Controls(0), ListBox)
                                        series = String.Join(",", lista.Items.Cast(Of String))
                                        lista.SelectedItem = "1002"
                                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {New KeyEventArgs(Keys.Enter)})
                                    End Sub)
        For Each tecleo In {producto, "", "1"}
            Sesion.Escribir(Caja(uc, "tbCaptura"), tecleo, ChrW(13))
        Next
        Teclear(Caja(uc, "cboPrecio"), Nothing)
        Return series
    End Function

    ''' <summary>
    ''' Captures a product as a user does: its code, the quantity and the price offered; a kit's sub-products
    ''' (kit True), asked first, are one of the first and two of the second.
    ''' </summary>
    Friend Shared Sub Capturar(uc As Control, producto As String, cantidad As String, Optional kit As Boolean = False)
        If kit Then CuandoAbra("frmCapturarSubProducto", Sub(d)
                                                 Dim dgv = CType(Caja(d, "dgvProductos"), DataGridView)
                                                 dgv.Item(2, 0).Value = "1"
                                                 dgv.Item(2, 1).Value = "2"
                                                 CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                             End Sub)
        Sesion.Escribir(Caja(uc, "tbCaptura"), producto, ChrW(13))
        Sesion.Escribir(Caja(uc, "tbCaptura"), cantidad, ChrW(13))
        Teclear(Caja(uc, "cboPrecio"), Nothing)
    End Sub

    ''' <summary>When the product search (frmBuscarPorProducto) opens, picks producto's row from its list and accepts it.</summary>
    Friend Shared Sub ElegirAlBuscar(producto As String)
        CuandoAbra("frmBuscarPorProducto", Sub(d)
                                                 Dim dgv = CType(Caja(d, "dgvProductos"), DataGridView)
                                                 dgv.CurrentCell = Nothing
                                                 dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = producto).Cells(0)
                                                 CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                             End Sub)
    End Sub

    ''' <summary>Waits for the rows the background line writer leaves (clsRegistrarProductoSP) and returns them.</summary>
    Friend Shared Function Esperar(sql As String, valor As Object, esperado As String) As String
        Dim Leido = Function() Convert.ToString(Consulta(sql, valor)(0))
        Prueba004Productos.Esperar(Function() Leido() = esperado)
        Return Leido()
    End Function

    Private Shared Function Existencia(producto As String) As Decimal
        Return CDec(Consulta("SELECT COALESCE(SUM(PiezasExistencia), 0) FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = 1 AND Producto = @v", producto)(0))
    End Function

    ''' <summary>Ventas > Operar caja: the till picked and opened with its float, then frmCaja.</summary>
    Private Shared Function AbrirCaja(mdi As Form, numero As Integer) As Form
        SaveSetting("AVI7", "AJUSTES", "CFGPRT", Format(Now, "yyyy-MM-dd"))
        CuandoAbra("frmAbrirCaja", Sub(d)
                                       Dim dgv = CType(Caja(d, "dgvCajas"), DataGridView)
                                       Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = numero)
                                       dgv.CurrentCell = Nothing
                                       dgv.CurrentCell = fila.Cells(0)
                                       Application.DoEvents()
                                       CuandoAbra("frmFondoDeCaja", Sub(g)
                                                                        Caja(g, "tbEfectivoAlIniciarElDia").Text = "500.00"
                                                                        Application.DoEvents()
                                                                        CType(Caja(g, "btnAbrir"), Button).PerformClick()
                                                                        Application.DoEvents()
                                                                        If g.Visible Then g.Close()
                                                                    End Sub)
                                       CType(Caja(d, "btnAbrirCaja"), Button).PerformClick()
                                   End Sub)
        Dim item = CType(mdi.GetType().GetProperty("VenOperarCaja", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
        item.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmCaja")
    End Function

    ''' <summary>
    ''' Ventas > Operar caja with two products captured by code, each with its quantity and the
    ''' price chosen in the till's list (2 at 15.00 and 3 at 40.00); prueba gets the till, the sale
    ''' and both products once the lines are written (in the background, clsRegistrarProductoSP);
    ''' antes, if given, gets the first product before it is captured; with capturar False the
    ''' products are bought but not captured, and prueba gets the empty till and sale 0.
    ''' </summary>
    Friend Shared Sub ConDosProductosCapturados(contestador As ContestadorDeMensajes, prueba As Action(Of Control, Integer, String, String), Optional antes As Action(Of String) = Nothing, Optional capturar As Boolean = True)
        Dim a As String = "VA" & (Now.Ticks Mod 100000000)
        Dim b As String = "VB" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        NuevoProducto(b, 40D)
        If antes IsNot Nothing Then antes(a)
        ' The day's exchange rate, which the till lists.
        Consulta("INSERT IGNORE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) VALUES ('USD', CURDATE(), 17.5, 18, 17.75)")
        contestador.Respuesta = DialogResult.Yes
        ' The till starts each sale with the warehouse's generic customer, which the start-up reads.
        GenericoDelAlmacen()
        Dim mdi = MenuPrincipal()
        Try
            Dim f = AbrirCaja(mdi, NuevaCaja())
            Dim uc = Caja(f, "UcCaja1")
            Dim captura = Caja(uc, "tbCaptura")
            Dim precio = Caja(uc, "cboPrecio")
            If Not capturar Then
                prueba(uc, 0, a, b)
                Return
            End If
            Teclear(captura, a)
            Teclear(captura, "2")
            Teclear(precio, Nothing)
            Teclear(captura, b)
            Teclear(captura, "3")
            Teclear(precio, Nothing)
            Dim IdVentaE = CInt(Caja(uc, "tbIdVentaE").Text)
            Dim limite = Now.AddSeconds(20)
            While Now < limite AndAlso CInt(Consulta("SELECT COUNT(*) FROM VentasD WHERE IdVentaE = @v AND Cantidad > 0", IdVentaE)(0)) < 2
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            prueba(uc, IdVentaE, a, b)
        Finally
            For Each ventana In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmCaja").ToList()
                ventana.Dispose()
            Next
            mdi.Close()
            mdi.Dispose()
        End Try
    End Sub

    ''' <summary>A new customer with a credit of 5,000.00, and the fortnightly and monthly periods of its instalments.</summary>
    Friend Shared Function ClienteACredito() As Integer
        Dim cliente As Integer = CInt(Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
        Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, `Limite de credito`, ClaveRegimenFiscal, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v, 'CLIENTE A CREDITO', 5000, '612', 'MEX', 'JAL', '039', 'CAJERO1', NOW())", cliente)
        Consulta("REPLACE INTO PeriodosDeTiempo (Periodo, Descripcion, EquivalenciaEnDias) VALUES (15, 'QUINCENAL', 15), (30, 'MENSUAL', 30)")
        Return cliente
    End Function

    ''' <summary>Enter on the empty capture closes the till's sale on credit: payment method PPD, two fortnightly instalments, nothing printed.</summary>
    Friend Shared Sub PagarACredito(uc As Control)
        CuandoAbra("frmCapturaDePagos", Sub(p)
                                            CType(Caja(p, "cmbMetodoDePago"), ComboBox).SelectedValue = "PPD"
                                            CType(Caja(p, "cmbPeriodosDeTiempo"), ComboBox).SelectedValue = 15
                                            CType(Caja(p, "nudNumeroDePagos"), NumericUpDown).Value = 2
                                            CuandoAbra("frmSeleccionDeImpresion", Sub(i) CType(Caja(i, "btnNada"), Button).PerformClick())
                                            CType(Caja(p, "btnRegistrar"), Button).PerformClick()
                                            If p.Visible Then Teclear(Caja(p, "UcCapturaDePagos1"), Nothing, ChrW(27))
                                        End Sub)
        Teclear(Caja(uc, "tbCaptura"), "")
    End Sub

    ''' <summary>
    ''' The till totals the two products, the sale is written with its two lines (quantity and
    ''' price, the first marked sold on order as its product is) and each product's stock goes
    ''' down by what is sold.
    ''' </summary>
    <Fact>
    Public Sub DosProductosCapturadosQuedanEnLaVentaYBajanLaExistencia()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, IdVentaE, a, b)
                    Assert.Equal("150.00", Caja(uc, "tbTotal").Text)
                    Assert.Equal(2, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)
                    Assert.Equal({CObj(2D), CObj(15D)}, Consulta($"SELECT Cantidad, Precio FROM VentasD WHERE IdVentaE = {IdVentaE} AND Producto = @v", a).Select(Function(x) CObj(CDec(x))).ToArray())
                    Assert.Equal({CObj(3D), CObj(40D)}, Consulta($"SELECT Cantidad, Precio FROM VentasD WHERE IdVentaE = {IdVentaE} AND Producto = @v", b).Select(Function(x) CObj(CDec(x))).ToArray())
                    Assert.Equal("1,0", CStr(Consulta("SELECT GROUP_CONCAT(ProductoSobrePedido + 0 ORDER BY IdVentaD) FROM VentasD WHERE IdVentaE = @v", IdVentaE)(0)))
                    Assert.Equal(8D, Existencia(a))
                    Assert.Equal(7D, Existencia(b))
                End Sub,
                Sub(a) Consulta("UPDATE AVI014COMD SET ProductoPP = 1 WHERE Producto = @v", a))
        End Using
    End Sub

    ''' <summary>
    ''' Enter on the empty capture closes the sale: 200.00 in cash for 150.00 is taken through
    ''' 050's payment capture, the payment is written (PUE, cash) with the change of 50.00 shown,
    ''' the sale is drawn from its products' purchases in its own branch (sp_VentaACompra: the first
    ''' product's last purchase is another branch's) and its ticket goes to the till's printer; the
    ''' till is ready for the next sale.
    ''' </summary>
    <Fact>
    Public Sub UnaVentaPagadaEnEfectivoQuedaPagadaYDaCambio()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, IdVentaE, a, b)
                    Dim mensajes = contestador.Mensajes.Count
                    Dim cambio As String = Nothing
                    CuandoAbra("frmCapturaDePagos", Sub(p)
                                                        Caja(p, "tbImporteMN").Text = "200"
                                                        CuandoAbra("frmSeleccionDeImpresion", Sub(i)
                                                                                                  cambio = Caja(uc, "tbCambioAEntregar").Text
                                                                                                  CType(Caja(i, "btnTicket"), Button).PerformClick()
                                                                                              End Sub)
                                                        CType(Caja(p, "btnRegistrar"), Button).PerformClick()
                                                        If p.Visible Then Teclear(Caja(p, "UcCapturaDePagos1"), Nothing, ChrW(27))
                                                    End Sub)
                    Teclear(Caja(uc, "tbCaptura"), "")
                    Assert.Equal("50.00", cambio)
                    Assert.Equal({"PUE", "1"}, Consulta("SELECT MetodoDePago, FormaDePago FROM VentasE WHERE IdVentaE = @v", IdVentaE).Select(Function(x) CStr(x)).ToArray())
                    Assert.Equal(150D, CDec(Consulta("SELECT SUM(Pagado) FROM Pagos WHERE IdVentaE = @v", IdVentaE)(0)))
                    Assert.Equal("1,1", CStr(Consulta("SELECT GROUP_CONCAT(c.Almacen) FROM VentasD d JOIN AVI014COMD x ON x.IdCompraD = d.IdCompraD JOIN AVI014COM c ON c.IdCompraE = x.IdCompraE WHERE d.IdVentaE = @v", IdVentaE)(0)))
                    Assert.Equal("", Caja(uc, "tbIdVentaE").Text)
                    Assert.True(uc.FindForm().Enabled)
                    Assert.Equal(mensajes, contestador.Mensajes.Count)
                End Sub,
                Sub(a)
                    Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES (2, 1, NOW())")
                    Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, ClaveUnidad, Presentacion, Cantidad, Costo, Importe) " &
                             "SELECT MAX(IdCompraE), Producto, Descripcion, ClaveProdServ, ClaveUnidad, Presentacion, 10, 2, 20 FROM AVI014COMD WHERE Producto = @v", a)
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A customer with credit typed at the till takes the sale on credit (the first product with 16% VAT
    ''' in its price): the payment method PPD, two fortnightly instalments; the sale is written as a credit
    ''' sale whose credit and calendar are the total the till shows, and the customer's instalments owing
    ''' and credit used rise by it; a click on the customer's name shows their limit, what is left and
    ''' their tax regime by name.
    ''' </summary>
    <Fact>
    Public Sub UnaVentaACreditoSubeElSaldoDelCliente()
        Using contestador As New ContestadorDeMensajes
            Dim cliente = ClienteACredito()
            ConDosProductosCapturados(contestador,
                Sub(uc, IdVentaE, a, b)
                    Teclear(Caja(uc, "tbCliente"), CStr(cliente))
                    Assert.Equal("CLIENTE A CREDITO", Caja(uc, "tbClienteNombre").Text)
                    Assert.Equal("150.00", Caja(uc, "tbTotal").Text)
                    Dim mensajes = contestador.Mensajes.Count
                    PagarACredito(uc)
                    Assert.Equal("", String.Join(" | ", contestador.Mensajes.Skip(mensajes)))
                    Assert.Equal(150D, CDec(Consulta("SELECT Monto FROM Pagos WHERE IdVentaE = @v AND MetodoDePago = 'PPD'", IdVentaE)(0)))
                    Assert.Equal({"PPD", "99", CStr(cliente)}, Consulta("SELECT MetodoDePago, FormaDePago, Cliente FROM VentasE WHERE IdVentaE = @v", IdVentaE).Select(Function(x) CStr(x)).ToArray())
                    Dim quincena = Today.AddDays(15).ToString("yyyy-MM-dd"), dos = Today.AddDays(30).ToString("yyyy-MM-dd")
                    Assert.Equal($"1 {quincena} 75.00,2 {dos} 75.00", CStr(Consulta("SELECT GROUP_CONCAT(CONCAT_WS(' ', NumeroDePago, FechaDePago, Importe) ORDER BY NumeroDePago) FROM CalendarioDePagos WHERE IdVentaE = @v", IdVentaE)(0)))
                    Dim saldo = New clsAVI7N.clsMantClientes().DSInformacionGeneralCliente(PruebaVentas.Base, "SERVIDOR\INSTANCIA,1433", cliente, Now)
                    Assert.Equal({"1 75.00", "2 75.00"}, saldo.Tables("Saldos").Rows.Cast(Of DataRow).Select(Function(r) $"{r("IdAbonoE")} {r("Saldo")}"))
                    Assert.Equal(4850D, CDec(saldo.Tables("Disponible").Rows(0)("Disponible")))
                    Teclear(Caja(uc, "tbCliente"), CStr(cliente))
                    Dim informacion As String = Nothing
                    CuandoAbra("frmInformacionCliente", Sub(i)
                                                            informacion = String.Join(" ", {"tbNombre", "tbLimiteDeCredito", "tbDisponible", "tbRegimenFiscal"}.Select(Function(n) Caja(i, n).Text))
                                                            Teclear(i, Nothing, ChrW(27))
                                                        End Sub)
                    GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Caja(uc, "tbClienteNombre"), {EventArgs.Empty})
                    Assert.Equal("CLIENTE A CREDITO $5,000.00 $4,850.00 Personas Físicas con Actividades Empresariales y Profesionales", informacion)
                    Assert.True(uc.FindForm().Enabled)
                End Sub,
                Sub(a) ConIVA(a))
        End Using
    End Sub

    ''' <summary>
    ''' A quotation made at Ventas > Cotizar with the till open (a customer typed, 2 of a product at 116.00 with
    ''' its VAT), looked up from the till's own quotation button, comes into a new sale of the till with its
    ''' customer's number and name, line, taxes and total, and is paid in cash: the sale keeps its quotation,
    ''' line and taxes and is paid by its total.
    ''' </summary>
    <Fact>
    Public Sub UnaCotizacionSeRecuperaEnLaCajaYSePagaEnEfectivo()
        Dim prefijo As String = "VC" & (Now.Ticks Mod 100000000)
        NuevosProductosConIVAYKit(prefijo)
        Dim cliente = Prueba044CancelarFacturas.Receptor("CLIENTE COTIZADO")
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    ' Ventas > Cotizar: two of the product with VAT (232.00, of which 32.00 VAT), registered as a full page.
                    ' This start-up's main window (the last opened: an earlier test's may still be open, hidden).
                    Dim cotizador = Caja(Prueba056Cotizador.AbrirCotizador(Application.OpenForms.OfType(Of ALVIVIO.mdiMenuPrincipal).Last()), "UcCotizador1")
                    CType(Caja(cotizador, "btnNuevaCotizacion"), Button).PerformClick()
                    Sesion.Escribir(Caja(cotizador, "tbCliente"), CStr(cliente), ChrW(13))
                    Capturar(cotizador, prefijo & "I", "2")
                    Dim cotizacion = CInt(Caja(cotizador, "tbIdCotizacion").Text)
                    Esperar("SELECT SUM(Importe) * 1E0 FROM CotizacionesDImpuestos WHERE IdCotizacionE = @v", cotizacion, "32")
                    CuandoAbra("frmSeleccionDeCotizacion", Sub(d) CType(Caja(d, "btnHoja"), Button).PerformClick())
                    CuandoAbra("frmRptCotizaciones", Sub(f) f.Close())
                    Teclear(Caja(cotizador, "tbCaptura"), "")
                    cotizador.FindForm().Dispose()
                    Dim mensajes = contestador.Mensajes.Count
                    CuandoAbra("frmBuscarCotizacion", Sub(d)
                                                          CType(Caja(d, "rbtnFechas"), RadioButton).Checked = True
                                                          CType(Caja(d, "btnBuscar"), Button).PerformClick()
                                                          Application.DoEvents()
                                                          CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                                      End Sub)
                    CType(Caja(uc, "btnCotizacion"), Button).PerformClick()
                    Application.DoEvents()
                    Assert.Equal({prefijo & "I"}, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                    Assert.Equal("232.00 32.00", Caja(uc, "tbTotal").Text & " " & Caja(uc, "tbImpuestos").Text)
                    Assert.Equal(CStr(cotizacion), Caja(uc, "tbCotizacionRegistrada").Text)
                    Assert.Equal($"{cliente} CLIENTE COTIZADO", Caja(uc, "tbCliente").Text & " " & Caja(uc, "tbClienteNombre").Text)
                    Dim IdVentaE = CInt(Caja(uc, "tbIdVentaE").Text)
                    CuandoAbra("frmCapturaDePagos", Sub(p)
                                                        Caja(p, "tbImporteMN").Text = "232"
                                                        CuandoAbra("frmSeleccionDeImpresion", Sub(i) CType(Caja(i, "btnNada"), Button).PerformClick())
                                                        CType(Caja(p, "btnRegistrar"), Button).PerformClick()
                                                        If p.Visible Then Teclear(Caja(p, "UcCapturaDePagos1"), Nothing, ChrW(27))
                                                    End Sub)
                    CType(Caja(uc, "btnRegistrar"), Button).PerformClick()
                    Assert.Equal("", String.Join(" | ", contestador.Mensajes.Skip(mensajes)))
                    Assert.Equal({"PUE", CStr(cotizacion)}, Consulta("SELECT MetodoDePago, IdCotizacion FROM VentasE WHERE IdVentaE = @v", IdVentaE).Select(Function(x) CStr(x)).ToArray())
                    Assert.Equal($"{prefijo}I 2 116", CStr(Consulta("SELECT GROUP_CONCAT(CONCAT_WS(' ', Producto, Cantidad * 1E0, Precio * 1E0) ORDER BY IdVentaD) FROM VentasD WHERE IdVentaE = @v", IdVentaE)(0)))
                    Assert.Equal($"{prefijo}I 002 0.16 32", CStr(Consulta("SELECT GROUP_CONCAT(CONCAT_WS(' ', d.Producto, i.Impuesto, i.TasaOCuota * 1E0, i.Importe * 1E0)) FROM VentasDImpuestos i JOIN VentasD d ON d.IdVentaD = i.IdVentaD WHERE i.IdVentaE = @v", IdVentaE)(0)))
                    Assert.Equal(232D, CDec(Consulta("SELECT SUM(Pagado) FROM Pagos WHERE IdVentaE = @v", IdVentaE)(0)))
                    Assert.Equal("", Caja(uc, "tbIdVentaE").Text)
                End Sub, capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' A sale in the first foreign currency listed (at 17.50), of 2 of a product with 16% VAT at 15.00 and 3 of
    ''' one without at 40.00 (150.00 national), given 10% off the whole sale (the discount button, the
    ''' percentage typed): its national total is 135.00, and the VAT stays with the first line (3.724138 of 27.00).
    ''' A discount then typed as an amount in the sale's currency (1.00) is accepted as 17.50 national, and
    ''' one over the sale (9 of its 6.714285) as the whole sale, 100%.
    ''' </summary>
    <Fact>
    Public Sub UnDescuentoALaVentaEnOtraMonedaDejaBienSusImportesNacionales()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    Dim moneda = CType(CType(Caja(uc, "cmbMoneda"), ComboBox).Items(0), DataRowView)("Moneda")
                    Consulta("REPLACE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) VALUES (@v, CURDATE(), 17.5, 18, 17.75)", moneda)
                    CType(Caja(uc, "chbMonedaNacional"), CheckBox).Checked = False
                    Capturar(uc, a, "2")
                    Capturar(uc, b, "3")
                    Assert.Equal("150.00", Caja(uc, "tbTotalMN").Text)
                    CuandoAbra("frmPorcentajeDescuento", Sub(d) Sesion.Escribir(Caja(d, "tbDescuento"), "10", ChrW(13)))
                    CType(Caja(uc, "btnDescuento"), Button).PerformClick()
                    Assert.Equal("135.00 3.724138", Caja(uc, "tbTotalMN").Text & " " & Caja(uc, "tbImpuestosMN").Text)
                    Dim nacional As Decimal
                    CuandoAbra("frmPorcentajeDescuento", Sub(d)
                                                             Sesion.Escribir(Caja(d, "tbImporteDescuento"), "1")
                                                             CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                                             nacional = CallByName(d, "ImporteDescuentoMN", CallType.Get)
                                                         End Sub)
                    CType(Caja(uc, "btnDescuento"), Button).PerformClick()
                    Assert.Equal(17.5D, nacional)
                    Dim aceptado As String = ""
                    CuandoAbra("frmPorcentajeDescuento", Sub(d)
                                                             Sesion.Escribir(Caja(d, "tbImporteDescuento"), "9")
                                                             CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                                             aceptado = CallByName(d, "Descuento", CallType.Get) & " " & CallByName(d, "ImporteDescuento", CallType.Get)
                                                         End Sub)
                    CType(Caja(uc, "btnDescuento"), Button).PerformClick()
                    Assert.Equal("100.0000 6.714285", aceptado)
                End Sub, AddressOf ConIVA, capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' A word of a product's description typed at the till (MARTILLO), which is no product's code, opens the
    ''' product search (frmBuscarPorProducto): left with Esc, the till is given back with nothing captured;
    ''' typed again, the product picked there and its quantity typed add its line to the sale, and the till is
    ''' given back.
    ''' </summary>
    <Fact>
    Public Sub UnProductoBuscadoPorSuDescripcionSeVendeYLaCajaSigue()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    CuandoAbra("frmBuscarPorProducto", Sub(d) Teclear(d, Nothing, ChrW(27)))
                    Sesion.Escribir(Caja(uc, "tbCaptura"), "MARTILLO", ChrW(13))
                    Assert.True(uc.FindForm().Enabled)
                    Assert.Equal(0, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)
                    ElegirAlBuscar(a)
                    Capturar(uc, "MARTILLO", "2")
                    Assert.True(uc.FindForm().Enabled)
                    Assert.Equal("30.00", Caja(uc, "tbTotal").Text)
                    Assert.Equal($"{a} 2", Esperar("SELECT GROUP_CONCAT(CONCAT_WS(' ', Producto, Cantidad * 1E0)) FROM VentasD WHERE IdVentaE = @v", CInt(Caja(uc, "tbIdVentaE").Text), $"{a} 2"))
                End Sub,
                Sub(a) Consulta("UPDATE AVI015PRO SET Descripcion = CONCAT('MARTILLO ', Producto) WHERE Producto = @v", a), capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' F2 on the till opens the product search (074): the product found by its description typed
    ''' and accepted is taken into the sale; the search opens again with that text.
    ''' </summary>
    <Fact>
    Public Sub UnProductoBuscadoConF2PasaALaVenta()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    CuandoAbra("frmBuscarProducto", Sub(d)
                                                        Sesion.Escribir(Caja(d, "tbCadena"), "PRODUCTO " & a, ChrW(13))
                                                        Dim dgv = CType(Caja(d, "dgvProductos"), DataGridView)
                                                        Dim limite = Now.AddSeconds(10)
                                                        While Now < limite AndAlso dgv.Rows.Count = 0
                                                            Application.DoEvents()
                                                        End While
                                                        dgv.CurrentCell = Nothing
                                                        dgv.CurrentCell = dgv.Rows(0).Cells(1)
                                                        CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                                    End Sub)
                    CType(Caja(uc, "btnF2"), Button).PerformClick()
                    Application.DoEvents()
                    Assert.Equal(a, CStr(CType(Caja(uc, "dgvCaja"), DataGridView).Rows(0).Cells(1).Value))
                    ' The search opens again with the text of the last one that found products.
                    Dim cadena As String = Nothing
                    CuandoAbra("frmBuscarProducto", Sub(d)
                                                        cadena = Caja(d, "tbCadena").Text
                                                        Teclear(d, Nothing, ChrW(27))
                                                    End Sub)
                    CType(Caja(uc, "btnF2"), Button).PerformClick()
                    Assert.Equal("PRODUCTO " & a, cadena)
                End Sub, capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' A product's code typed at a new sale and left with Esc before any line is captured: the
    ''' capture is emptied and the sale stays with no line.
    ''' </summary>
    <Fact>
    Public Sub UnCodigoDejadoConEscAntesDelPrimerRenglonSeLimpia()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    Teclear(Caja(uc, "tbCaptura"), a, ChrW(27))
                    Assert.Equal("", Caja(uc, "tbCaptura").Text)
                    Assert.Equal(0, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)
                End Sub, capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' Cash short of the sale's total is refused with the capture's message; Escape gives the
    ''' payment up and the sale stays open, unpaid, on the till.
    ''' </summary>
    <Fact>
    Public Sub UnImporteQueNoCubreLaVentaSeRechaza()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, IdVentaE, a, b)
                    CuandoAbra("frmCapturaDePagos", Sub(p)
                                                        Caja(p, "tbImporteMN").Text = "100"
                                                        CType(Caja(p, "btnRegistrar"), Button).PerformClick()
                                                        Application.DoEvents()
                                                        Teclear(Caja(p, "UcCapturaDePagos1"), Nothing, ChrW(27))
                                                    End Sub)
                    Teclear(Caja(uc, "tbCaptura"), "")
                    Assert.Contains(contestador.Mensajes, Function(m) m.Contains("no cubre"))
                    Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM Pagos WHERE IdVentaE = @v", IdVentaE)(0)))
                    Assert.Equal(CStr(IdVentaE), Caja(uc, "tbIdVentaE").Text)
                    Assert.True(uc.FindForm().Enabled)
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The same sale paid by credit card: the card's payment (form 04, with its authorisation
    ''' number typed and left) is entered among the other forms of payment and covers the total; the
    ''' sale is paid by card with no change, its operation number as typed, and nothing is printed.
    ''' </summary>
    <Fact>
    Public Sub UnaVentaPagadaConTarjetaQuedaPagada()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, IdVentaE, a, b)
                    Dim mensajes = contestador.Mensajes.Count
                    CuandoAbra("frmCapturaDePagos", Sub(p)
                                                        Dim pestañas = CType(Caja(p, "tcFormasDePago"), TabControl)
                                                        pestañas.SelectedTab = pestañas.TabPages("tpOtrasFormasDePago")
                                                        CType(Caja(p, "cmbFormaDePago"), ComboBox).SelectedValue = "04"
                                                        Sesion.Escribir(Caja(p, "tbNumeroDeDocumento"), "AUT123")
                                                        Sesion.Salir(Caja(p, "tbNumeroDeDocumento"))
                                                        Sesion.Escribir(Caja(p, "tbValor"), "150")
                                                        Sesion.Salir(Caja(p, "tbValor"))
                                                        CType(Caja(p, "btnIngresarDocumento"), Button).PerformClick()
                                                        CuandoAbra("frmSeleccionDeImpresion", Sub(i) CType(Caja(i, "btnNada"), Button).PerformClick())
                                                        CType(Caja(p, "btnRegistrar"), Button).PerformClick()
                                                        If p.Visible Then Teclear(Caja(p, "UcCapturaDePagos1"), Nothing, ChrW(27))
                                                    End Sub)
                    Teclear(Caja(uc, "tbCaptura"), "")
                    Assert.Equal("", String.Join(" | ", contestador.Mensajes.Skip(mensajes)))
                    Assert.Equal({"04", "150.00", "AUT123"}, Consulta("SELECT FormaDePagoP, Pagado, NumOperacion FROM Pagos WHERE IdVentaE = @v", IdVentaE).Select(Function(x) CStr(x)).ToArray())
                    Assert.Equal("4", CStr(Consulta("SELECT FormaDePago FROM VentasE WHERE IdVentaE = @v", IdVentaE)(0)))
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A customer's sale paid in cash and invoiced from the till's print choice: its use list, from the
    ''' start-up's catalogues, shows the customer's use (G03); the use the cashier picks instead (G01)
    ''' is kept as the customer's (sp_ActualizaUsoCFDIxCliente) before the invoice is made.
    ''' </summary>
    <Fact>
    Public Sub AlFacturarElUsoDelCFDIElegidoQuedaEnElCliente()
        Using contestador As New ContestadorDeMensajes
            Dim cliente = Prueba044CancelarFacturas.Receptor("CLIENTE QUE FACTURA")
            ConDosProductosCapturados(contestador,
                Sub(uc, IdVentaE, a, b)
                    Teclear(Caja(uc, "tbCliente"), CStr(cliente))
                    Dim usos As String = Nothing
                    CuandoAbra("frmCapturaDePagos", Sub(p)
                                                        Caja(p, "tbImporteMN").Text = "150"
                                                        CuandoAbra("frmSeleccionDeImpresion", Sub(i)
                                                                                                  CType(Caja(i, "btnFactura"), Button).PerformClick()
                                                                                                  Dim uso = CType(Caja(i, "cmbUsoCFDI"), ComboBox)
                                                                                                  usos = $"{uso.Items.Count} {uso.SelectedValue}"
                                                                                                  uso.SelectedValue = "G01"
                                                                                                  CType(Caja(i, "btnIr"), Button).PerformClick()
                                                                                              End Sub)
                                                        CType(Caja(p, "btnRegistrar"), Button).PerformClick()
                                                        If p.Visible Then Teclear(Caja(p, "UcCapturaDePagos1"), Nothing, ChrW(27))
                                                    End Sub)
                    Teclear(Caja(uc, "tbCaptura"), "")
                    Assert.Equal("24 G03", usos)
                    Assert.Equal("G01", CStr(Consulta("SELECT UsoCFDI FROM AVI023CLI WHERE Cliente = @v", cliente)(0)))
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A new customer with price list 2 assigned; list 2 asks for no authorisation (Porcentajes generales
    ''' may have set it to ask, and the price then waits for a supervisor).
    ''' </summary>
    Friend Shared Function ClienteDeLaLista2() As Integer
        Dim cliente = Prueba044CancelarFacturas.Receptor("CLIENTE DE LA LISTA 2")
        Consulta("UPDATE AVI023CLI SET `Lista de precios asignada` = 2 WHERE Cliente = @v", cliente)
        Consulta("UPDATE AVI014PLP SET `Requiere autorizacion` = 0 WHERE Lista = 2")
        Return cliente
    End Function

    ''' <summary>
    ''' A customer with price list 2 assigned, typed at the till, buys a product at list 2's price (12.00,
    ''' where the other lists ask 15.00): the till totals it and the sale's line is written with it and its list.
    ''' </summary>
    <Fact>
    Public Sub UnClienteConListaAsignadaCompraAlPrecioDeEsaLista()
        Dim cliente = ClienteDeLaLista2()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    Sesion.Escribir(Caja(uc, "tbCliente"), CStr(cliente), ChrW(13))
                    Capturar(uc, a, "2")
                    Assert.Equal("24.00", Caja(uc, "tbTotal").Text)
                    Dim IdVentaE = CInt(Caja(uc, "tbIdVentaE").Text)
                    Assert.Equal("2 12 2", Esperar("SELECT CONCAT_WS(' ', Cantidad * 1E0, Precio * 1E0, ListaDePrecios) FROM VentasD WHERE IdVentaE = @v", IdVentaE, "2 12 2"))
                End Sub,
                Sub(a) Consulta("UPDATE AVI015PLP SET Precio = 12 WHERE Producto = @v AND Lista = 2", a), capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' A product whose presentation lets the cashier change its amount and whose lists hold no price
    ''' (0.00): the price typed at the till (25.00 a piece for 2) prices the line, which the sale keeps.
    ''' </summary>
    <Fact>
    Public Sub UnPrecioTecleadoPoneElPrecioDelRenglon()
        Using contestador As New ContestadorDeMensajes
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    For Each tecleo In {a, "2", "25"}
                        Sesion.Escribir(Caja(uc, "tbCaptura"), tecleo, ChrW(13))
                    Next
                    Assert.Equal("50.00", Caja(uc, "tbTotal").Text)
                    Assert.Equal("2 25", Esperar("SELECT CONCAT_WS(' ', Cantidad * 1E0, Precio * 1E0) FROM VentasD WHERE IdVentaE = @v", CInt(Caja(uc, "tbIdVentaE").Text), "2 25"))
                End Sub,
                Sub(a)
                    Consulta("INSERT INTO AVI009PRE (Descripcion, `Permitir cambiar cantidad de producto`, `Permitir cambiar importe del producto`, Usuario) VALUES ('PIEZA A PRECIO ABIERTO', 1, 1, 'CAJERO1')")
                    Consulta("UPDATE AVI014COMD SET Presentacion = (SELECT MAX(Presentacion) FROM AVI009PRE) WHERE Producto = @v", a)
                    Consulta("UPDATE AVI015PLP SET Precio = 0 WHERE Producto = @v", a)
                End Sub, capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' A kit made of two products that the cashier counts out (its purchase line a kit requiring
    ''' sub-products): captured at the till, 020's dialog lists its two products with their
    ''' descriptions from the kit's line, their quantities are typed and the kit is priced.
    ''' </summary>
    <Fact>
    Public Sub UnKitPideLasCantidadesDeSusProductos()
        Using contestador As New ContestadorDeMensajes
            Dim c As String = "VC" & (Now.Ticks Mod 100000000), d As String = "VD" & (Now.Ticks Mod 100000000)
            ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    Dim listados As String = Nothing
                    CuandoAbra("frmCapturarSubProducto", Sub(k)
                                                             Dim dgv = CType(Caja(k, "dgvProductos"), DataGridView)
                                                             listados = String.Join("|", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value))
                                                             dgv(2, 0).Value = "1"
                                                             dgv(2, 1).Value = "2"
                                                             CType(Caja(k, "btnAceptar"), Button).PerformClick()
                                                         End Sub)
                    Teclear(Caja(uc, "tbCaptura"), a)
                    Teclear(Caja(uc, "tbCaptura"), "1")
                    Teclear(Caja(uc, "cboPrecio"), Nothing)
                    Assert.Equal($"{c} PRODUCTO {c}|{d} PRODUCTO {d}", listados)
                    Assert.Equal("15.00", Caja(uc, "tbTotal").Text)
                End Sub,
                Sub(a)
                    NuevoProducto(c, 5D)
                    NuevoProducto(d, 3D)
                    Consulta("UPDATE AVI014COMD SET KitArmado = 1, RequiereSP = 1 WHERE Producto = @v", a)
                    Consulta($"INSERT INTO AVI014COMDSP (IdCompraE, IdCompraD, Producto, Cantidad) SELECT IdCompraE, IdCompraD, '{c}', 1 FROM AVI014COMD WHERE Producto = @v " &
                             $"UNION ALL SELECT IdCompraE, IdCompraD, '{d}', 2 FROM AVI014COMD WHERE Producto = @v", a)
                End Sub, capturar:=False)
        End Using
    End Sub

    ''' <summary>
    ''' After the start-up, two products captured at the till and the second one deleted from the bill
    ''' (its delete button, confirmed): its line leaves the sale and the screen, its stock comes back
    ''' and the total is the first line's.
    ''' </summary>
    <Fact>
    Public Sub UnRenglonBorradoSaleDeLaVentaYDevuelveSuExistencia()
        Dim a As String = "VA" & (Now.Ticks Mod 100000000)
        Dim b As String = "VB" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        NuevoProducto(b, 40D)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Sesion.Iniciar()
            Try
                Dim uc = Caja(AbrirCaja(mdi, NuevaCaja()), "UcCaja1")
                For Each renglon In {(a, "2"), (b, "3")}
                    Sesion.Escribir(Caja(uc, "tbCaptura"), renglon.Item1, ChrW(13))
                    Sesion.Escribir(Caja(uc, "tbCaptura"), renglon.Item2, ChrW(13))
                    Teclear(Caja(uc, "cboPrecio"), Nothing)
                Next
                Dim IdVentaE = CInt(Caja(uc, "tbIdVentaE").Text)
                Dim limite = Now.AddSeconds(20)
                While Now < limite AndAlso CInt(Consulta("SELECT COUNT(*) FROM VentasD WHERE IdVentaE = @v AND Cantidad > 0", IdVentaE)(0)) < 2
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                Assert.Equal(7D, Existencia(b))

                Dim rejilla = CType(Caja(uc, "dgvCaja"), DataGridView)
                Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = b).Index
                Prueba044CancelarFacturas.ClicEnCelda(rejilla, rejilla.Columns("dgvBorrar").Index, fila)
                Assert.Contains(contestador.Mensajes, Function(m) m.Contains("será eliminado de la cuenta"))
                Assert.Equal(a, CStr(Consulta("SELECT GROUP_CONCAT(Producto) FROM VentasD WHERE IdVentaE = @v", IdVentaE)(0)))
                Assert.Equal({a}, rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                Assert.Equal("30.00", Caja(uc, "tbTotal").Text)
                Assert.Equal(10D, Existencia(b))
            Finally
                For Each ventana In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmCaja").ToList()
                    ventana.Dispose()
                Next
                mdi.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' After the start-up, a salesperson typed at the till (his number and Enter), then a product with VAT
    ''' and one with serial numbers captured: the serial dialog lists the unsold ones; the sale is written
    ''' with the salesperson, the serial picked and the VAT of its line (32.00 of 2 at 116.00). List 2 typed
    ''' and the sale reprocessed prices the lines anew (2 at 58.00 and 10.00): that VAT is replaced by 16.00.
    ''' A kit then captured is written with the two sub-products chosen, and the till is ready again.
    ''' </summary>
    <Fact>
    Public Sub LosImpuestosSeriesSubProductosYVendedorQuedanEnLaVenta()
        Dim prefijo As String = "VT" & (Now.Ticks Mod 100000000)
        NuevosProductosConIVAYKit(prefijo)
        NuevoProductoConSeries(prefijo & "S")
        Dim vendedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI085EMP (Nombre, ApellidoPaterno) VALUES ('VENDEDOR', 'DE CAJA'); SELECT LAST_INSERT_ID()"))
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            ' Lists 1 and 2 offered as price options, so that list 2 is one the till accepts.
            Dim mdi = Prueba096Clientes.MenuPrincipal()
            Try
                Dim uc = Caja(AbrirCaja(mdi, NuevaCaja()), "UcCaja1")
                Sesion.Escribir(Caja(uc, "tbVendedor"), CStr(vendedor), ChrW(13))
                Assert.Equal("VENDEDOR DE CAJA", Caja(uc, "tbVendedorNombre").Text.Trim())
                Capturar(uc, prefijo & "I", "2")
                Assert.Equal("1001,1002", CapturarConSerie(uc, prefijo & "S"))
                Dim IdVentaE = CInt(Caja(uc, "tbIdVentaE").Text)
                Dim Impuestos = "SELECT GROUP_CONCAT(CONCAT_WS(' ', Impuesto, TipoFactor, TasaOCuota * 1E0, Importe * 1E0)) FROM VentasDImpuestos WHERE IdVentaE = @v"
                Assert.Equal("002 Tasa 0.16 32", Esperar(Impuestos, IdVentaE, "002 Tasa 0.16 32"))
                Assert.Equal("1002", Esperar("SELECT GROUP_CONCAT(NumeroDeSerie) FROM VentasD WHERE IdVentaE = @v", IdVentaE, "1002"))
                Assert.Equal(CStr(vendedor), CStr(Consulta("SELECT Vendedor FROM VentasE WHERE IdVentaE = @v", IdVentaE)(0)))

                Sesion.Escribir(Caja(uc, "tbListaDePrecios"), "2")
                CType(Caja(uc, "btnReprocesar"), Button).PerformClick()
                Assert.Equal("126.00", Caja(uc, "tbTotal").Text)
                Assert.Equal("002 Tasa 0.16 16", Esperar(Impuestos, IdVentaE, "002 Tasa 0.16 16"))

                Caja(uc, "tbListaDePrecios").Text = ""
                Capturar(uc, prefijo & "K", "1", kit:=True)
                Assert.Equal($"{prefijo}KA 1,{prefijo}KB 2", Esperar("SELECT GROUP_CONCAT(CONCAT(Producto, ' ', Cantidad * 1E0) ORDER BY Producto) FROM VentasDSP WHERE IdVentaE = @v", IdVentaE, $"{prefijo}KA 1,{prefijo}KB 2"))
                Assert.True(uc.FindForm().Enabled)
            Finally
                For Each ventana In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmCaja").ToList()
                    ventana.Dispose()
                Next
                mdi.Dispose()
            End Try
        End Using
    End Sub
End Class
