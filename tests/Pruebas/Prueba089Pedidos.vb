' Exercises the supplier order list frmPedidos and its order window frmPedido from the main menu,
' checking the grid cells against the PedidosE and PedidosD tables. One test seeds an order
' through Prueba034OrdenDeCompra.Pedido, prints it and filters by a supplier with no orders. The
' others capture a new order, modify a saved one and have an empty one refused. Teclear types into
' a box by setting its text and raising Enter; the order window's steps are queued with CuandoAbra
' before Agregar or Modificar is clicked. Where lines are saved as they are typed, the tests poll
' the tables for up to ten seconds.
Imports Xunit

''' <summary>
''' Terceros > Proveedores > Pedidos (089 ucPedidos in 046's frmPedidos): the supplier orders of the
''' branch, the newest first, and an order's purchase order printed from the list through 034.
''' </summary>
Public Class Prueba089Pedidos

    ''' <summary>
    ''' An order of two products made through 042's calls that 089's module makes shows in the list
    ''' with its supplier, quantity and amount, and prints its two lines; filtered by a supplier with
    ''' no orders, the list is empty.
    ''' </summary>
    <Fact>
    Public Sub ElPedidoSeListaYSeImprime()
        ' REPLACE rewrites both products if they already exist, so each run starts from the same
        ' descriptions.
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO'), ('OC2', 'BROCA')")
        ' The INSERT is followed by LAST_INSERT_ID() in the same text, and the new supplier's Id
        ' comes back as Ejecutar's result.
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR PEDIDOS'); SELECT LAST_INSERT_ID()"))
        ' Each line is given as product:quantity:price.
        Dim IdPedidoE = Prueba034OrdenDeCompra.Pedido(proveedor, Nothing, "OC1:10:2.5", "OC2:3:40")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProPedidos")
            Assert.Equal("frmPedidos", f.Name)
            Dim rejilla = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView)
            ' Rows(0) is this order because the list puts the newest first.
            Dim renglon = rejilla.Rows(0)
            Assert.Equal(IdPedidoE, CInt(renglon.Cells(0).Value))
            Assert.Equal("PROVEEDOR PEDIDOS", renglon.Cells(2).Value)
            ' Cell 11 is the quantity 10 + 3 = 13 with three decimals. Cell 12 is the amount 10 ×
            ' 2.5 + 3 × 40 = 25 + 120 = 145 with two decimals.
            Assert.Equal("13.000", renglon.Cells(11).Value)
            Assert.Equal("145.00", renglon.Cells(12).Value)
            Assert.Equal("S", renglon.Cells(14).Value)

            CType(Prueba046Catalogos.Caja(f, "btnImprimir"), Button).PerformClick()
            Application.DoEvents()
            ' Printing opens the purchase order; Mostrado returns its ODC report lines, two for
            ' the two products.
            Dim oc = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmOrdenDeCompra" AndAlso x.Visible)
            Assert.Equal(2, PruebaReportes.Mostrado(oc, "ODC").Length)
            oc.Close()
            Dim otro = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR SIN PEDIDOS'); SELECT LAST_INSERT_ID()"))
            ' The other supplier's Id is typed followed by Enter (ChrW(13)).
            Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbProveedor"), CStr(otro), ChrW(13))
            CType(Prueba046Catalogos.Caja(f, "btnProcesar"), Button).PerformClick()
            Application.DoEvents()
            ' That supplier has no orders, so Procesar leaves the grid empty and shows no message.
            Assert.Equal(0, rejilla.Rows.Count)
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The window reacts to Enter in its boxes. Each value is therefore entered by setting Text and
    ''' then invoking Control's protected OnKeyPress with ChrW(13) through reflection. DoEvents lets
    ''' that handling and its database work finish before the next value. Enter on an empty capture
    ''' box is how these tests end the capture and save the order.
    ''' </summary>
    Private Shared Sub Teclear(caja As Control, texto As String)
        caja.Text = texto
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Agregar: the supplier, the salesperson (left: his name shows) and two products typed in the order
    ''' window (code, description, quantity, price, each with Enter), each saved with the order's
    ''' salesperson (sp_RegrabarVendedorDePedido), the customer, then Enter on the empty capture saves the order, which
    ''' shows its purchase order and closes; the list shows it with its quantity and amount, and a
    ''' click on its number shows it again with its lines, their unit prices and amounts. The order
    ''' window shows its Aceptar button within its edge.
    ''' </summary>
    <Fact>
    Public Sub UnPedidoDeDosProductosSeCapturaYGraba()
        ' The products as the catalogue keeps them: in the line of their last purchase.
        PruebaReportes.Ejecutar("DELETE FROM AVI014COMD WHERE Producto IN ('PD1', 'PD2');" &
                                "INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, ClaveUnidad) VALUES (0, 'PD1', 'TORNILLO', '31161500', 'H87'), (0, 'PD2', 'PINTURA', '31211500', 'LTR');" &
                                "REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (935, 'CLIENTE PEDIDO')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR CAPTURA'); SELECT LAST_INSERT_ID()"))
        Dim vendedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI085EMP (Nombre, ApellidoPaterno) VALUES ('VENDEDOR', 'DE PEDIDOS'); SELECT LAST_INSERT_ID()"))
        ' Filled inside the handler while the window is still open, and checked after it closes.
        Dim vendedorDelPedido As Object = Nothing
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba057Compras.Iniciar()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProPedidos")
            Dim oc As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmPedido",
                Sub(p)
                    Assert.True(PruebaReportes.ALaVista(Prueba046Catalogos.Caja(p, "btnAceptar"), 40))
                    ' Entering the supplier's Id with Enter fills tbProveedorNombre.
                    Teclear(Prueba046Catalogos.Caja(p, "tbProveedor"), CStr(proveedor))
                    Assert.Equal("PROVEEDOR CAPTURA", Prueba046Catalogos.Caja(p, "tbProveedorNombre").Text)
                    ' The salesperson is typed and the box is then left instead of pressing Enter;
                    ' leaving the box is what fills his name.
                    Sesion.Escribir(Prueba046Catalogos.Caja(p, "tbVendedor"), CStr(vendedor))
                    Sesion.Salir(Prueba046Catalogos.Caja(p, "tbVendedor"))
                    Assert.Equal("VENDEDOR DE PEDIDOS", Prueba046Catalogos.Caja(p, "tbVendedorNombre").Text.Trim())
                    Dim captura = Prueba046Catalogos.Caja(p, "tbCaptura")
                    ' Four values per product, in the order code, description, quantity and price.
                    ' For PD1 the typed "TORNILLO 1/4" replaces the catalogue's "TORNILLO" and is
                    ' the description saved.
                    For Each valor In {"PD1", "TORNILLO 1/4", "10", "2.5", "PD2", "PINTURA", "3", "40"}
                        Teclear(captura, valor)
                    Next
                    ' Lines are written as they are captured. The loop waits up to 10 seconds,
                    ' pumping messages, until both of this supplier's lines have a description. On
                    ' a time-out the later assertions fail.
                    Dim limite = Now.AddSeconds(10)
                    Do While Now < limite AndAlso CInt(PruebaReportes.Ejecutar("SELECT COUNT(*) FROM PedidosD D JOIN PedidosE E ON E.IdPedidoE = D.IdPedidoE WHERE E.Proveedor = " & proveedor & " AND D.Descripcion IS NOT NULL")) < 2
                        Application.DoEvents()
                    Loop
                    ' Read while the window is still open: the order's header already exists and
                    ' carries the salesperson typed above.
                    vendedorDelPedido = PruebaReportes.Ejecutar("SELECT E.Vendedor FROM PedidosE E WHERE E.Proveedor = " & proveedor)
                    ' The customer is set without Enter, just before the empty capture saves the
                    ' order.
                    Prueba046Catalogos.Caja(p, "tbCliente").Text = "935"
                    Teclear(captura, "")
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            ' The purchase order shown by the save; its ODC lines are kept for the count check
            ' before it is closed.
            Dim ordenDeCompra = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmOrdenDeCompra" AndAlso x.Visible)
            oc = PruebaReportes.Mostrado(ordenDeCompra, "ODC")
            ordenDeCompra.Close()
            ' The highest order Id for this supplier is the one just saved.
            Dim IdPedidoE = CInt(PruebaReportes.Ejecutar("SELECT MAX(IdPedidoE) FROM PedidosE WHERE Proveedor = " & proveedor))
            Assert.Equal(vendedor, CInt(vendedorDelPedido))
            Assert.Equal("935|S", CStr(PruebaReportes.Ejecutar($"SELECT CONCAT(Cliente, '|', Estatus) FROM PedidosE WHERE IdPedidoE = {IdPedidoE}")))
            ' Lines come in capture order (IdPedidoD), with the typed descriptions and quantities
            ' to three decimals. Each ClaveUnidad comes from the product's AVI014COMD row: H87 for
            ' PD1 and LTR for PD2.
            Assert.Equal("PD1|TORNILLO 1/4|10.000|H87;PD2|PINTURA|3.000|LTR", CStr(PruebaReportes.Ejecutar($"SELECT GROUP_CONCAT(CONCAT_WS('|', Producto, Descripcion, Cantidad, ClaveUnidad) ORDER BY IdPedidoD SEPARATOR ';') FROM PedidosD WHERE IdPedidoE = {IdPedidoE}")))
            Assert.Equal(2, oc.Length)
            Dim renglon = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView).Rows(0)
            Assert.Equal(IdPedidoE, CInt(renglon.Cells(0).Value))
            Assert.Equal("13.000", renglon.Cells(11).Value)
            ' The list shows the same totals as the seeded order in the first test: 13 pieces for
            ' 145.
            Assert.Equal("145.00", renglon.Cells(12).Value)
            ' A click on its number shows the saved order again with its two lines.
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(renglon.DataGridView, {New DataGridViewCellEventArgs(0, 0)})
            Application.DoEvents()
            Dim consulta = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmPedido" AndAlso x.Visible)
            Assert.Equal("PROVEEDOR CAPTURA", Prueba046Catalogos.Caja(consulta, "tbProveedorNombre").Text)
            Assert.Equal("CLIENTE PEDIDO", Prueba046Catalogos.Caja(consulta, "tbClienteNombre").Text)
            ' Cells 4, 5, 9, 10 and 12 of each line are product, description, quantity, unit price
            ' and amount: 10 × 2.50 = 25.00 and 3 × 40.00 = 120.00.
            Dim lineas = CType(Prueba046Catalogos.Caja(consulta, "dgvPedidos"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(
                Function(r) $"{r.Cells(4).Value}|{r.Cells(5).Value}|{r.Cells(9).Value}|{r.Cells(10).Value}|{r.Cells(12).Value}").ToArray()
            Assert.Equal({"PD1|TORNILLO 1/4|10.000|2.50|25.00", "PD2|PINTURA|3.000|40.00|120.00"}, lineas)
            consulta.Close()
            ' The save's confirmation with the new Id is the test's only message.
            Assert.StartsWith("El registro se grabo con el numero " & IdPedidoE & " ", contestador.Mensajes.Single())
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Modificar on a saved order of two products: its first line, its second and its first again are
    ''' changed from the grid's Modificar button (code, description, quantity, price, each with Enter;
    ''' the line is deleted and saved again, on its own row), the total follows, and Enter on the empty
    ''' capture saves the order; the list shows the new quantity and a click on its number shows the
    ''' changed lines.
    ''' </summary>
    <Fact>
    Public Sub UnPedidoSeModificaYSeConsulta()
        PruebaReportes.Ejecutar("DELETE FROM AVI014COMD WHERE Producto IN ('PM1', 'PM2');" &
                                "INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, ClaveUnidad) VALUES (0, 'PM1', 'CLAVO', '31161500', 'H87'), (0, 'PM2', 'BROCA', '27112700', 'H87');" &
                                "REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('PM1', 'CLAVO'), ('PM2', 'BROCA');" &
                                "REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (935, 'CLIENTE PEDIDO')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR CAMBIO'); SELECT LAST_INSERT_ID()"))
        ' Seeded for customer 935 with PM1, 10 at 2.5, and PM2, 3 at 40.
        Dim IdPedidoE = Prueba034OrdenDeCompra.Pedido(proveedor, 935, "PM1:10:2.5", "PM2:3:40")
        ' Sorted by product, so the text does not depend on which row was rewritten last. After
        ' the first change it reads "PM1|CLAVO 2|12.000;PM2|BROCA|3.000".
        Dim Guardadas = Function() CStr(PruebaReportes.Ejecutar($"SELECT GROUP_CONCAT(CONCAT_WS('|', Producto, Descripcion, Cantidad) ORDER BY Producto SEPARATOR ';') FROM PedidosD WHERE IdPedidoE = {IdPedidoE}"))
        Dim Clic = Sub(rejilla As DataGridView, columna As Integer, renglon As Integer)
                       GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(columna, renglon)})
                       Application.DoEvents()
                   End Sub
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            mdi.GetType().GetField("FechaDeOperacion", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(mdi, Now)
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProPedidos")
            ' Failures inside the handler are collected instead of thrown. The window is still
            ' saved and closed, and the failure is reported after the click by the assertion on
            ' errores.
            Dim errores As New List(Of String)
            Prueba046Catalogos.CuandoAbra("frmPedido",
                Sub(p)
                    Try
                        Dim renglones = CType(Prueba046Catalogos.Caja(p, "dgvPedidos"), DataGridView)
                        Dim captura = Prueba046Catalogos.Caja(p, "tbCaptura")
                        ' Each entry holds the product to change with its new description,
                        ' quantity and price, then the other line's product, description and
                        ' quantity as they should stay. The third entry changes PM1 again after
                        ' PM2, so a line is edited twice.
                        For Each cambio In {"PM1|CLAVO 2|12|2.5|PM2|BROCA|3", "PM2|BROCA 2|4|40|PM1|CLAVO 2|12", "PM1|CLAVO 3|20|2.5|PM2|BROCA 2|4"}
                            Dim v = cambio.Split("|"c)
                            ' Clicks the dgvModificar column of the row whose product, in cell 4,
                            ' is the one to change; the window then puts that code into tbCaptura.
                            Clic(renglones, renglones.Columns("dgvModificar").Index, renglones.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(4).Value) = v(0)).Index)
                            Assert.Equal(v(0), captura.Text)
                            For Each valor In {v(0), v(1), v(2), v(3)}
                                Teclear(captura, valor)
                            Next
                            ' Both expected lines are sorted the same way as in Guardadas. For the
                            ' last entry this gives "PM1|CLAVO 3|20.000;PM2|BROCA 2|4.000".
                            Dim esperado = String.Join(";", {$"{v(0)}|{v(1)}|{v(2)}.000", $"{v(4)}|{v(5)}|{v(6)}.000"}.OrderBy(Function(x) x))
                            ' Waits up to 10 seconds for the saved lines to match, pumping
                            ' messages meanwhile.
                            Dim limite = Now.AddSeconds(10)
                            Do While Now < limite AndAlso Guardadas() <> esperado
                                Application.DoEvents()
                            Loop
                            Assert.Equal(esperado, Guardadas())
                        Next
                        ' The final total is 20 × 2.5 + 4 × 40 = 50 + 160 = 210.00.
                        Assert.Equal("210.00", Prueba046Catalogos.Caja(p, "tbTotalMN").Text)
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    ' Runs even after a failed step, so the order is saved and the Modificar click
                    ' returns.
                    Teclear(Prueba046Catalogos.Caja(p, "tbCaptura"), "")
                    ' Closed only if the save left the window visible.
                    If p.Visible Then p.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnModificar"), Button).PerformClick()
            Application.DoEvents()
            Assert.True(errores.Count = 0, String.Join(vbLf, errores))
            Assert.StartsWith("El registro [" & IdPedidoE & "] se actualizo correctamente.", contestador.Mensajes.Single())
            Dim lista = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView)
            Assert.Equal(IdPedidoE, CInt(lista.Rows(0).Cells(0).Value))
            ' 20 + 4 = 24 pieces.
            Assert.Equal("24.000", lista.Rows(0).Cells(11).Value)
            Clic(lista, 0, 0)
            Dim consulta = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmPedido" AndAlso x.Visible)
            Dim mostradas = CType(Prueba046Catalogos.Caja(consulta, "dgvPedidos"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(
                Function(r) $"{r.Cells(4).Value}|{r.Cells(5).Value}|{r.Cells(9).Value}").ToArray()
            ' PM2 comes before PM1 because PM1's line was deleted and saved again after PM2's last
            ' change.
            Assert.Equal({"PM2|BROCA 2|4.000", "PM1|CLAVO 3|20.000"}, mostradas)
            consulta.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>An order accepted with no products is refused with the code's message and nothing is saved.</summary>
    <Fact>
    Public Sub UnPedidoSinProductosNoSeGraba()
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR SIN PRODUCTOS'); SELECT LAST_INSERT_ID()"))
        PruebaReportes.Ejecutar("REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (935, 'CLIENTE PEDIDO')")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProPedidos")
            Prueba046Catalogos.CuandoAbra("frmPedido",
                Sub(p)
                    Teclear(Prueba046Catalogos.Caja(p, "tbProveedor"), CStr(proveedor))
                    Prueba046Catalogos.Caja(p, "tbCliente").Text = "935"
                    Prueba046Catalogos.Caja(p, "tbVendedor").Text = "0"
                    ' Enter on the empty capture with no lines is the attempt to save.
                    Teclear(Prueba046Catalogos.Caja(p, "tbCaptura"), "")
                    p.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            Assert.StartsWith("Debe contener productos la orden de compra", contestador.Mensajes.Single())
            ' CLng makes COUNT a Long, hence the 0L.
            Assert.Equal(0L, CLng(PruebaReportes.Ejecutar("SELECT COUNT(*) FROM PedidosE WHERE Proveedor = " & proveedor)))
            mdi.Dispose()
        End Using
    End Sub
End Class
