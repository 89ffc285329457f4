' Drives the purchase-order screens the way a user would and checks what they show and write. Each
' fact first seeds its products, supplier, customer and either an order
' (Prueba034OrdenDeCompra.Pedido) or a sale marked as sold on order. It then opens the list from
' the main menu through Lista, inside a ContestadorDeMensajes whose Mensajes it reads for the
' messages shown. Dialogs are handled by registering a callback with CuandoAbra before the click
' that opens them, so the values captured inside are set when the click returns. The results are
' checked in grid cells and by counting rows in PedidosE, PedidosD and DomiciliosDeEntregaPED.
Imports Xunit

''' <summary>
''' Compras > Ordenes de compra (016 ucOrdenesDeCompra in 046's frmOrdenesDeCompra): the branch's
''' purchase orders by supplier, an order viewed (016 ucOrdenDeCompraMCB, and 087's view that 057's
''' purchases open), printed through 034 and deleted.
''' </summary>
Public Class Prueba016OrdenesDeCompra

    ''' <summary>The list of Compras > Ordenes de compra, searched for one supplier.</summary>
    Private Shared Function Lista(mdi As Form, proveedor As Integer) As Form
        ' Today's dollar, which the order screens list among the exchange rates.
        PruebaReportes.Ejecutar("REPLACE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) VALUES ('USD', CURDATE(), 17.5, 17.9, 17.7)")
        ' The assertion on the name ensures the menu key really opened the orders list before its
        ' controls are looked up by name.
        Dim f = Prueba046Catalogos.Abrir(mdi, "ComOrdenesDeCompra")
        Assert.Equal("frmOrdenesDeCompra", f.Name)
        ' The supplier box takes the supplier's numeric id as text. Procesar runs the search for
        ' it.
        Prueba046Catalogos.Caja(f, "tbProveedor").Text = CStr(proveedor)
        CType(Prueba046Catalogos.Caja(f, "btnProcesar"), Button).PerformClick()
        ' Pending events are processed so the list has been filled before the caller reads
        ' dgvPedidos.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A click on the first line's supplier cell opens the search; the supplier named is found and picked.</summary>
    Private Shared Sub ElegirProveedor(pedir As DataGridView, nombre As String)
        ' The search is handled when it opens: the name is typed, searched, and the first result
        ' is accepted. That is correct only when the name matches one supplier, which is why
        ' several facts delete earlier suppliers of the same name.
        Prueba046Catalogos.CuandoAbra("frmBuscar",
            Sub(b)
                Prueba046Catalogos.Caja(b, "tbCadena").Text = nombre
                CType(Prueba046Catalogos.Caja(b, "btnBuscar"), Button).PerformClick()
                Dim lista = CType(Prueba046Catalogos.Caja(b, "dgvRegistros"), DataGridView)
                lista.CurrentCell = lista.Item(0, 0)
                CType(Prueba046Catalogos.Caja(b, "btnAceptar"), Button).PerformClick()
            End Sub)
        ' Column 2 of the first line is the cell whose click opens the supplier search. Other
        ' lines get a supplier only through chbMismoProveedor in the callers.
        Prueba044CancelarFacturas.ClicEnCelda(pedir, 2, 0)
    End Sub

    ''' <summary>A click on a line's cell opens the dialog named; the value is typed in its box and accepted.</summary>
    Private Shared Sub CapturarEnCelda(pedir As DataGridView, columna As Integer, fila As Integer, dialogo As String, caja As String, valor As String)
        ' The dialog and box names are parameters, so one helper serves the quantity
        ' (frmCapturarCantidad, column 7) and the cost (frmCapturarPrecio, column 17).
        Prueba046Catalogos.CuandoAbra(dialogo,
            Sub(c)
                Prueba046Catalogos.Caja(c, caja).Text = valor
                CType(Prueba046Catalogos.Caja(c, "btnAceptar"), Button).PerformClick()
            End Sub)
        Prueba044CancelarFacturas.ClicEnCelda(pedir, columna, fila)
    End Sub

    ''' <summary>
    ''' The namespace test separates the printed purchase order from the capture form, which has the
    ''' same name frmOrdenDeCompra. Single fails if no visible one, or more than one, is open, so
    ''' each print is closed after it is read.
    ''' </summary>
    Private Shared Function OrdenDeCompraMostrada() As Form
        Return Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmOrdenDeCompra" AndAlso x.Visible AndAlso x.GetType().Namespace = "clsMostrarOC")
    End Function

    ''' <summary>
    ''' An order of two products shows in the list with its quantity and amount; Consultar shows its
    ''' two lines, and Imprimir there shows its purchase order through 034.
    ''' </summary>
    <Fact>
    Public Sub LaOrdenSeListaSeConsultaYSeImprime()
        ' REPLACE makes both products exist with known descriptions, whatever earlier runs left.
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO'), ('OC2', 'BROCA')")
        ' A new supplier for each run means the list search returns only this fact's order, which
        ' the Single call below needs.
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR ORDENES'); SELECT LAST_INSERT_ID()"))
        ' Each line is product:quantity:cost. The amount checked below is 10 x 2.5 + 3 x 40 = 25 +
        ' 120 = 145.00.
        Dim IdPedidoE = Prueba034OrdenDeCompra.Pedido(proveedor, Nothing, "OC1:10:2.5", "OC2:3:40")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            ' Cells read: 0 is the order id, 2 the supplier name, 12 the formatted amount, 14 the
            ' status.
            Dim renglon = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView).Rows.Cast(Of DataGridViewRow).Single()
            Assert.Equal(IdPedidoE, CInt(renglon.Cells(0).Value))
            Assert.Equal("PROVEEDOR ORDENES", renglon.Cells(2).Value)
            Assert.Equal("145.00", renglon.Cells(12).Value)
            Assert.Equal("S", renglon.Cells(14).Value)

            Dim lineas As String() = Nothing
            Dim oc As String() = Nothing
            ' Consultar opens the view. From it, the lines are read (product, description,
            ' quantity with three decimals), Imprimir is clicked, and the printed report's ODC
            ' section is captured.
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompraMCB",
                Sub(m)
                    lineas = CType(Prueba046Catalogos.Caja(m, "dgvArticulosS"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(
                        Function(r) $"{r.Cells(5).Value}|{r.Cells(6).Value}|{r.Cells(7).Value}").ToArray()
                    CType(Prueba046Catalogos.Caja(m, "btnImprimir"), Button).PerformClick()
                    Application.DoEvents()
                    Dim impresa = OrdenDeCompraMostrada()
                    oc = PruebaReportes.Mostrado(impresa, "ODC")
                    ' Both forms are closed so that no visible purchase order stays open and the
                    ' click on Consultar can finish.
                    impresa.Close()
                    m.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnConsultar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal({"OC1|CLAVO|10.000", "OC2|BROCA|3.000"}, lineas)
            ' The printed ODC section gives one entry for each of the order's two lines.
            Assert.Equal(2, oc.Length)
            ' The whole path shows no message at all.
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Eliminar, confirmed, deletes the order with its lines and closes the view, and the list no
    ''' longer shows it; Modificar is refused there (an order is deleted and made anew).
    ''' </summary>
    <Fact>
    Public Sub LaOrdenSeElimina()
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO'), ('OC2', 'BROCA')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR BORRAR'); SELECT LAST_INSERT_ID()"))
        Dim IdPedidoE = Prueba034OrdenDeCompra.Pedido(proveedor, Nothing, "OC1:1:2", "OC2:2:3")
        ' Yes answers the deletion prompt, so Eliminar goes ahead.
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompraMCB",
                Sub(m)
                    CType(Prueba046Catalogos.Caja(m, "btnEliminar"), Button).PerformClick()
                    Application.DoEvents()
                End Sub)
            ' Eliminar on the list opens the view, whose own Eliminar does the deletion inside the
            ' callback above.
            CType(Prueba046Catalogos.Caja(f, "btnEliminar"), Button).PerformClick()
            Application.DoEvents()
            ' Modificar is clicked after the deletion only to check its refusal, which is the last
            ' message recorded.
            CType(Prueba046Catalogos.Caja(f, "btnModificar"), Button).PerformClick()
            Assert.Contains("No se permite modificar el contenido de una orden de compra", contestador.Mensajes.Last())
            ' The header and its lines are both gone, so the deletion does not leave orphaned
            ' PedidosD rows.
            Assert.Equal(0L, CLng(PruebaReportes.Ejecutar($"SELECT COUNT(*) FROM PedidosE WHERE IdPedidoE = {IdPedidoE}")))
            Assert.Equal(0L, CLng(PruebaReportes.Ejecutar($"SELECT COUNT(*) FROM PedidosD WHERE IdPedidoE = {IdPedidoE}")))
            ' The success message is searched among all the messages, because the confirmation and
            ' the refusal are recorded too.
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("ha sido eliminado correctamente"))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' 087's view, opened as 057's purchases list opens it, shows the order's supplier, lines and
    ''' total, and prints its purchase order through 034.
    ''' </summary>
    <Fact>
    Public Sub ElPedidoSeConsultaEnLaVistaDe087()
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO'), ('OC2', 'BROCA')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR CONSULTA'); SELECT LAST_INSERT_ID()"))
        ' The order is given customer 935 so the view's customer box has a known name to show.
        PruebaReportes.Ejecutar("REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (935, 'CLIENTE PEDIDO')")
        Dim IdPedidoE = Prueba034OrdenDeCompra.Pedido(proveedor, 935, "OC1:10:2.5", "OC2:3:40")
        Using contestador As New ContestadorDeMensajes
            ' The view is built directly, without the menu, and its properties are set before
            ' InicializarControl, which is called only after all of them.
            Dim consultar As New clsConsultarPedido.frmConsultarPedido
            With consultar.UcConsultarPedido1
                .Servidor = "SERVIDOR\INSTANCIA,1433"
                ' The database name comes from the AVI_BASEDEDATOS environment variable when it is
                ' set, otherwise AVI7PRUEBAS.
                .BaseDeDatos = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
                .DGyCP = New DataSet
                .ProcesoDeOperacion = 7
                .IdPedidoE = IdPedidoE
            End With
            consultar.UcConsultarPedido1.InicializarControl()
            consultar.Show()
            Application.DoEvents()
            Assert.Equal("PROVEEDOR CONSULTA", Prueba046Catalogos.Caja(consultar, "tbProveedorNombre").Text)
            Assert.Equal("CLIENTE PEDIDO", Prueba046Catalogos.Caja(consultar, "tbClienteNombre").Text)
            ' Cells read: 4 is the product, 9 the quantity, 13 the line amount. For example 10 x
            ' 2.5 = 25.00 and 3 x 40 = 120.00, which add to the 145.00 total.
            Dim lineas = CType(Prueba046Catalogos.Caja(consultar, "dgvPedidos"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(
                Function(r) $"{r.Cells(4).Value}|{r.Cells(9).Value}|{r.Cells(13).Value}").ToArray()
            Assert.Equal({"OC1|10.000|25.00", "OC2|3.000|120.00"}, lineas)
            Assert.Equal("145.00", Prueba046Catalogos.Caja(consultar, "tbTotalMN").Text)
            CType(Prueba046Catalogos.Caja(consultar, "btnImprimir"), Button).PerformClick()
            Application.DoEvents()
            Dim impresa = OrdenDeCompraMostrada()
            Assert.Equal(2, PruebaReportes.Mostrado(impresa, "ODC").Length)
            impresa.Close()
            ' Aceptar hides the view, as the Visible check shows.
            CType(Prueba046Catalogos.Caja(consultar, "btnAceptar"), Button).PerformClick()
            Application.DoEvents()
            Assert.False(consultar.Visible)
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Nuevo offers the lines of a sale sold on order (VentasD.ProductoSobrePedido,
    ''' sp_DatosVentaDetallePSP) with the sale's customer. Registrar is refused with no line to
    ''' order, then with two lines moved but no supplier, then with a supplier but no cost; no order
    ''' is written.
    ''' </summary>
    <Fact>
    Public Sub NuevoOfreceLoVendidoSobrePedidoYNoRegistraSinProveedorNiCosto()
        ' Earlier suppliers of this name are deleted first, so the supplier search opened below
        ' finds just one.
        Dim proveedor = CInt(PruebaReportes.Ejecutar("DELETE FROM AVI010PRV WHERE Nombre = 'PROVEEDOR SOBRE PEDIDO'; INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR SOBRE PEDIDO'); SELECT LAST_INSERT_ID()"))
        ' The supplier search opens with this saved text, so its callback only has to accept the
        ' first row without typing.
        SaveSetting("AVI7", "AVI010PRV", "BSQ", "PROVEEDOR SOBRE PEDIDO")
        PruebaReportes.Ejecutar("REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (936, 'CLIENTE SOBRE PEDIDO')")
        ' The sale lines are product, quantity, price triples, giving amounts of 4 x 30 = 120.00
        ' and 2 x 150 = 300.00.
        Dim venta = PruebaVentas.Venta(1, {"OC1", 4, 30, "OC2", 2, 150}, {})
        ' Every line of the sale is marked as sold on order and the sale gets customer 936, so
        ' Nuevo offers both lines with that customer's name.
        PruebaReportes.Ejecutar($"UPDATE VentasE SET Cliente = 936 WHERE IdVentaE = {venta}; UPDATE VentasD SET ProductoSobrePedido = TRUE WHERE IdVentaE = {venta}")
        ' The order count before the attempt lets the end of the fact prove that nothing was
        ' written.
        Dim pedidos = CLng(PruebaReportes.Ejecutar("SELECT COUNT(*) FROM PedidosE"))
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            Dim lineas As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompra",
                Sub(o)
                    Dim registrar = CType(Prueba046Catalogos.Caja(o, "btnRegistrar"), Button)
                    CType(Prueba046Catalogos.Caja(o, "btnBuscar"), Button).PerformClick()
                    ' The first Registrar happens before any line is moved, which produces the
                    ' first refusal.
                    registrar.PerformClick()
                    Dim vendidos = CType(Prueba046Catalogos.Caja(o, "dgvArticulosD"), DataGridView)
                    ' Only this sale's rows are clicked (cell 0 holds the sale id). They are
                    ' collected into a list first because each click moves a line out.
                    For Each r In vendidos.Rows.Cast(Of DataGridViewRow).Where(Function(x) CInt(x.Cells(0).Value) = venta).ToList()
                        Prueba044CancelarFacturas.ClicEnCelda(vendidos, 1, r.Index)
                    Next
                    Dim pedir = CType(Prueba046Catalogos.Caja(o, "dgvArticulosS"), DataGridView)
                    ' Cells read: 5 is the product, 7 the quantity, 19 the amount, 26 the customer
                    ' name.
                    lineas = pedir.Rows.Cast(Of DataGridViewRow).Select(
                        Function(r) $"{r.Cells(5).Value}|{r.Cells(7).Value}|{r.Cells(19).Value}|{r.Cells(26).Value}").ToArray()
                    ' The second Registrar has lines but no supplier, which produces the second
                    ' refusal.
                    registrar.PerformClick()
                    Prueba046Catalogos.CuandoAbra("frmBuscar",
                        Sub(b)
                            Dim lista = CType(Prueba046Catalogos.Caja(b, "dgvRegistros"), DataGridView)
                            lista.CurrentCell = lista.Item(0, 0)
                            CType(Prueba046Catalogos.Caja(b, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    Prueba044CancelarFacturas.ClicEnCelda(pedir, 2, 0)
                    ' Checking chbMismoProveedor copies the first line's supplier to the second
                    ' line.
                    CType(Prueba046Catalogos.Caja(o, "chbMismoProveedor"), CheckBox).Checked = True
                    ' The third Registrar has suppliers but no cost, which produces the third
                    ' refusal.
                    registrar.PerformClick()
                    o.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal({"OC1|4|120.00|CLIENTE SOBRE PEDIDO", "OC2|2|300.00|CLIENTE SOBRE PEDIDO"}, lineas)
            ' Exactly three messages, in the order of the three attempts.
            Assert.Equal(3, contestador.Mensajes.Count)
            Assert.Contains("No existen registros seleccionados", contestador.Mensajes(0))
            Assert.Contains("no tienen asignado un proveedor", contestador.Mensajes(1))
            Assert.Contains("no tienen asignado el valor de costo", contestador.Mensajes(2))
            ' The header count is unchanged, so no refused attempt left a partial order.
            Assert.Equal(pedidos, CLng(PruebaReportes.Ejecutar("SELECT COUNT(*) FROM PedidosE")))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Nuevo: two lines sold on order are moved to the lines to order, a supplier searched for the
    ''' first is copied to both, the first line's quantity and the second's cost are changed, and
    ''' Registrar writes one order of the two lines, each tied to its sale line, and shows its
    ''' purchase order; the list then shows the order, and Consultar reads its lines back.
    ''' </summary>
    <Fact>
    Public Sub LaOrdenSeRegistraDeLoVendidoYSeConsulta()
        Dim proveedor = CInt(PruebaReportes.Ejecutar("DELETE FROM AVI010PRV WHERE Nombre = 'PROVEEDOR NUEVA ORDEN'; INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR NUEVA ORDEN'); SELECT LAST_INSERT_ID()"))
        PruebaReportes.Ejecutar("REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (937, 'CLIENTE NUEVA ORDEN')")
        Dim venta = PruebaVentas.Venta(1, {"OC1", 4, 30, "OC2", 2, 150}, {})
        PruebaReportes.Ejecutar($"UPDATE VentasE SET Cliente = 937 WHERE IdVentaE = {venta}; UPDATE VentasD SET ProductoSobrePedido = TRUE WHERE IdVentaE = {venta}")
        ' The supplier search restores its last search (Mono registry): this supplier's.
        SaveSetting("AVI7", "AVI010PRV", "BSQ", "PROVEEDOR NUEVA ORDEN")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            Dim impresa As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompra",
                Sub(o)
                    CType(Prueba046Catalogos.Caja(o, "btnBuscar"), Button).PerformClick()
                    Dim vendidos = CType(Prueba046Catalogos.Caja(o, "dgvArticulosD"), DataGridView)
                    For Each r In vendidos.Rows.Cast(Of DataGridViewRow).Where(Function(x) CInt(x.Cells(0).Value) = venta).ToList()
                        Prueba044CancelarFacturas.ClicEnCelda(vendidos, 1, r.Index)
                    Next
                    Dim pedir = CType(Prueba046Catalogos.Caja(o, "dgvArticulosS"), DataGridView)
                    ' The supplier goes on the first line and is then copied to the second.
                    ElegirProveedor(pedir, "PROVEEDOR NUEVA ORDEN")
                    CType(Prueba046Catalogos.Caja(o, "chbMismoProveedor"), CheckBox).Checked = True
                    ' The first line's quantity becomes 5 and the second line's cost becomes 140.
                    CapturarEnCelda(pedir, 7, 0, "frmCapturarCantidad", "tbCantidad", "5")
                    CapturarEnCelda(pedir, 17, 1, "frmCapturarPrecio", "tbPrecio", "140")
                    CType(Prueba046Catalogos.Caja(o, "btnRegistrar"), Button).PerformClick()
                    Application.DoEvents()
                    ' A successful Registrar shows the printed purchase order, whose ODC section
                    ' has one entry for each of the two lines.
                    Dim oc = OrdenDeCompraMostrada()
                    impresa = PruebaReportes.Mostrado(oc, "ODC")
                    oc.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal(2, impresa.Length)
            ' The supplier is new, so this query finds the single order just registered.
            Dim IdPedidoE = CInt(PruebaReportes.Ejecutar($"SELECT IdPedidoE FROM PedidosE WHERE Proveedor = {proveedor}"))
            ' The order keeps the customer of the sale (937) and status S.
            Assert.Equal("937|S", CStr(PruebaReportes.Ejecutar($"SELECT CONCAT(Cliente, '|', Estatus) FROM PedidosE WHERE IdPedidoE = {IdPedidoE}")))
            Dim renglon = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView).Rows.Cast(Of DataGridViewRow).Single()
            Assert.Equal(IdPedidoE, CInt(renglon.Cells(0).Value))
            ' 5 x 30.00 for the first line plus 2 x 140.00 for the second gives 150 + 280 =
            ' 430.00.
            Assert.Equal("430.00", renglon.Cells(12).Value)

            Dim lineas As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompraMCB",
                Sub(m)
                    lineas = CType(Prueba046Catalogos.Caja(m, "dgvArticulosS"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(
                        Function(r) $"{r.Cells(5).Value}|{r.Cells(7).Value}|{r.Cells(11).Value}|{r.Cells(15).Value}|{r.Cells(16).Value}|{r.Cells(19).Value}").ToArray()
                    m.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnConsultar"), Button).PerformClick()
            Application.DoEvents()
            ' The sale line ids are ordered by IdVentaD, so the first belongs to OC1 and the
            ' second to OC2, matching the order of the order lines.
            Dim vendidas = CStr(PruebaReportes.Ejecutar($"SELECT GROUP_CONCAT(IdVentaD ORDER BY IdVentaD) FROM VentasD WHERE IdVentaE = {venta}")).Split(","c)
            Assert.Equal({$"OC1|5.000|30.00|{venta}|{vendidas(0)}|CLIENTE NUEVA ORDEN", $"OC2|2.000|140.00|{venta}|{vendidas(1)}|CLIENTE NUEVA ORDEN"}, lineas)

            ' The lines now on an order are no longer offered by Nuevo.
            Dim ofrecidas = -1
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompra",
                Sub(o)
                    CType(Prueba046Catalogos.Caja(o, "btnBuscar"), Button).PerformClick()
                    ' Counts the rows Nuevo still offers for this sale. The assertion expects
                    ' zero.
                    ofrecidas = CType(Prueba046Catalogos.Caja(o, "dgvArticulosD"), DataGridView).Rows.Cast(Of DataGridViewRow).Count(Function(x) CInt(x.Cells(0).Value) = venta)
                    o.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(0, ofrecidas)
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' A search for a supplier with no orders, after one that listed an order, leaves the list empty.
    ''' </summary>
    <Fact>
    Public Sub LaBusquedaSinOrdenesVaciaLaLista()
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR CON ORDEN'); SELECT LAST_INSERT_ID()"))
        Dim otro = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR SIN ORDEN'); SELECT LAST_INSERT_ID()"))
        Prueba034OrdenDeCompra.Pedido(proveedor, Nothing, "OC1:1:2")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            Dim pedidos = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView)
            ' The first search lists this supplier's one order.
            Assert.Equal(1, pedidos.Rows.Count)
            ' A second search on the same form, for a supplier with no orders, must clear the
            ' earlier row instead of keeping it.
            Prueba046Catalogos.Caja(f, "tbProveedor").Text = CStr(otro)
            CType(Prueba046Catalogos.Caja(f, "btnProcesar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(0, pedidos.Rows.Count)
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' On page 2 of a supplier's 51 orders, a search for a supplier with one order lists it on page 1.
    ''' </summary>
    <Fact>
    Public Sub UnaBusquedaNuevaDesdeLaPagina2ListaSusOrdenes()
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR DE 51 ORDENES'); SELECT LAST_INSERT_ID()"))
        Dim otro = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR DE UNA ORDEN'); SELECT LAST_INSERT_ID()"))
        ' 52 orders: i = 0 goes to the other supplier and the remaining 51 to the first one.
        For i = 0 To 51
            Prueba034OrdenDeCompra.Pedido(If(i = 0, otro, proveedor), Nothing)
        Next
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            Dim pedidos = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView)
            ' The page box is set through Sesion.Escribir and Sesion.Salir rather than by
            ' assigning Text.
            Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbPagina"), "2")
            Sesion.Salir(Prueba046Catalogos.Caja(f, "tbPagina"))
            CType(Prueba046Catalogos.Caja(f, "btnProcesar"), Button).PerformClick()
            ' Page 2 holds the one order beyond the first page, which fits 50 rows to a page (51 =
            ' 50 + 1).
            Assert.Equal(1, pedidos.Rows.Count)
            Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbProveedor"), CStr(otro))
            Sesion.Salir(Prueba046Catalogos.Caja(f, "tbProveedor"))
            CType(Prueba046Catalogos.Caja(f, "btnProcesar"), Button).PerformClick()
            Assert.Equal(1, pedidos.Rows.Count)
            ' Column 1 holds the supplier id, so the row shown is the other supplier's order.
            Assert.Equal(otro, CInt(pedidos(1, 0).Value))
            ' The new search goes back to page 1; on page 2 its single order would not be listed.
            Assert.Equal("1", Prueba046Catalogos.Caja(f, "tbPagina").Text)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Nuevo in a foreign currency (the national box cleared, its first currency at rate 2): a cost
    ''' of 10 captured and then the quantity changed to 5 keep the national cost at 20, and
    ''' Registrar writes 10 and 20.
    ''' </summary>
    <Fact>
    Public Sub LaCantidadCambiadaConservaElCostoEnMonedaNacional()
        Dim proveedor = CInt(PruebaReportes.Ejecutar("DELETE FROM AVI010PRV WHERE Nombre = 'PROVEEDOR EN DIVISA'; INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR EN DIVISA'); SELECT LAST_INSERT_ID()"))
        ' The first non-default currency, ordered by description, gets today's buying, selling and
        ' average rates of 2.
        PruebaReportes.Ejecutar("REPLACE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) " &
                                "SELECT Moneda, CURDATE(), 2, 2, 2 FROM SAT.SATMoneda WHERE Predeterminado = 0 ORDER BY Descripcion LIMIT 1")
        PruebaReportes.Ejecutar("REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (939, 'CLIENTE EN DIVISA')")
        Dim venta = PruebaVentas.Venta(1, {"OC1", 4, 30}, {})
        PruebaReportes.Ejecutar($"UPDATE VentasE SET Cliente = 939 WHERE IdVentaE = {venta}; UPDATE VentasD SET ProductoSobrePedido = TRUE WHERE IdVentaE = {venta}")
        SaveSetting("AVI7", "AVI010PRV", "BSQ", "PROVEEDOR EN DIVISA")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompra",
                Sub(o)
                    ' Clearing the national-currency box before Buscar makes the order use the
                    ' foreign currency whose rate was set above.
                    CType(Prueba046Catalogos.Caja(o, "chbMonedaNacional"), CheckBox).Checked = False
                    CType(Prueba046Catalogos.Caja(o, "btnBuscar"), Button).PerformClick()
                    Dim vendidos = CType(Prueba046Catalogos.Caja(o, "dgvArticulosD"), DataGridView)
                    ' Single requires exactly one offered line for this sale.
                    Prueba044CancelarFacturas.ClicEnCelda(vendidos, 1, vendidos.Rows.Cast(Of DataGridViewRow).Single(Function(x) CInt(x.Cells(0).Value) = venta).Index)
                    Dim pedir = CType(Prueba046Catalogos.Caja(o, "dgvArticulosS"), DataGridView)
                    ElegirProveedor(pedir, "PROVEEDOR EN DIVISA")
                    ' The cost of 10 is captured before the quantity changes to 5. The quantity
                    ' change must not recompute the national cost, which stays 10 x 2 = 20.
                    CapturarEnCelda(pedir, 17, 0, "frmCapturarPrecio", "tbPrecio", "10")
                    CapturarEnCelda(pedir, 7, 0, "frmCapturarCantidad", "tbCantidad", "5")
                    CType(Prueba046Catalogos.Caja(o, "btnRegistrar"), Button).PerformClick()
                    Application.DoEvents()
                    OrdenDeCompraMostrada().Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            ' The line is stored with quantity 5.000, foreign cost 10.00 and national cost 20.00,
            ' which is 10 at rate 2.
            Assert.Equal("5.000|10.00|20.00", CStr(PruebaReportes.Ejecutar($"SELECT CONCAT(d.Cantidad, '|', CAST(d.PrecioUnitario AS DECIMAL(18,2)), '|', CAST(d.PrecioUnitarioMN AS DECIMAL(18,2))) FROM PedidosD d JOIN PedidosE e ON e.IdPedidoE = d.IdPedidoE WHERE e.Proveedor = {proveedor}")))
            ' Exactly one message is shown, and it contains VENTA EN MONEDA EXTRANJERA.
            Assert.Contains("VENTA EN MONEDA EXTRANJERA", contestador.Mensajes.Single())
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Consultar > Imprimir > Cambiar domicilio (034) changes the order's delivery address: with no
    ''' colony it is refused and nothing is written; with street and colony it is written and the
    ''' purchase order shows it in place of the customer's; opened again the dialog reads it back,
    ''' and Eliminar, confirmed, takes it away, so the customer's shows again.
    ''' </summary>
    <Fact>
    Public Sub ElDomicilioDeEntregaDeLaOrdenSeCambia()
        ' The customer has a street, exterior number and colony, which the purchase order shows as
        ' the delivery address when the order has none of its own.
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO'), ('OC2', 'BROCA');" &
                                "REPLACE INTO AVI023CLI (Cliente, Nombre, Calle, NoExterior, Colonia) VALUES (938, 'CLIENTE DOMICILIO', 'JUAREZ', '8', 'CENTRO')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR DOMICILIO'); SELECT LAST_INSERT_ID()"))
        Dim IdPedidoE = Prueba034OrdenDeCompra.Pedido(proveedor, 938, "OC1:1:2", "OC2:2:3")
        ' Yes answers the prompt raised by the dialog's Eliminar.
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Lista(mdi, proveedor)
            Dim domicilios As New List(Of String)
            Dim rechazo As String = Nothing, guardados As Long = -1, leido As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmOrdenDeCompraMCB",
                Sub(m)
                    CType(Prueba046Catalogos.Caja(m, "btnImprimir"), Button).PerformClick()
                    Application.DoEvents()
                    Dim oc = OrdenDeCompraMostrada()
                    Prueba046Catalogos.CuandoAbra("frmDomicilioEntrega",
                        Sub(d)
                            ' The first attempt leaves the colony empty. It is refused with
                            ' exactly one message and writes no DomiciliosDeEntregaPED row.
                            Prueba046Catalogos.Caja(d, "tbDomicilio").Text = "ARTEAGA 120"
                            Prueba046Catalogos.Caja(d, "tbRecibe").Text = "ALMACENISTA"
                            CType(Prueba046Catalogos.Caja(d, "btnRegistrar"), Button).PerformClick()
                            rechazo = contestador.Mensajes.Single()
                            guardados = CLng(PruebaReportes.Ejecutar($"SELECT COUNT(*) FROM DomiciliosDeEntregaPED WHERE IdPedidoE = {IdPedidoE}"))
                            ' With the colony added, the second Registrar writes the address.
                            Prueba046Catalogos.Caja(d, "tbColonia").Text = "OBRERA"
                            CType(Prueba046Catalogos.Caja(d, "btnRegistrar"), Button).PerformClick()
                        End Sub)
                    ' The callback is registered before this click so it fills the dialog as it
                    ' opens. The report is then read again for its delivery-address section.
                    CType(Prueba046Catalogos.Caja(oc, "btnCambiarDomicilio"), Button).PerformClick()
                    Application.DoEvents()
                    domicilios.Add(PruebaReportes.Mostrado(oc, "siDomicilioEntrega: DDE").Single())
                    Prueba046Catalogos.CuandoAbra("frmDomicilioEntrega",
                        Sub(d)
                            leido = $"{Prueba046Catalogos.Caja(d, "tbDomicilio").Text}|{Prueba046Catalogos.Caja(d, "tbColonia").Text}|{Prueba046Catalogos.Caja(d, "tbRecibe").Text}"
                            CType(Prueba046Catalogos.Caja(d, "btnEliminar"), Button).PerformClick()
                        End Sub)
                    ' Opened again, the dialog shows the saved street, colony and recipient, and
                    ' Eliminar removes them.
                    CType(Prueba046Catalogos.Caja(oc, "btnCambiarDomicilio"), Button).PerformClick()
                    Application.DoEvents()
                    domicilios.Add(PruebaReportes.Mostrado(oc, "siDomicilioEntrega: DDE").Single())
                    oc.Close()
                    m.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnConsultar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("Debe especificar la colonia de entrega", rechazo)
            Assert.Equal(0L, guardados)
            ' The typed address fills the street, colony and recipient fields. After deletion, the
            ' customer's street and number (JUAREZ 8) and colony (CENTRO) appear and the recipient
            ' field is empty.
            Assert.Equal({$"{IdPedidoE}|ARTEAGA 120||OBRERA||||||ALMACENISTA|", $"{IdPedidoE}|JUAREZ 8 ||CENTRO|||||||"}, domicilios)
            Assert.Equal("ARTEAGA 120|OBRERA|ALMACENISTA", leido)
            ' After Eliminar, no delivery-address row remains for the order.
            Assert.Equal(0L, CLng(PruebaReportes.Ejecutar($"SELECT COUNT(*) FROM DomiciliosDeEntregaPED WHERE IdPedidoE = {IdPedidoE}")))
            mdi.Dispose()
        End Using
    End Sub
End Class
