Imports Xunit

''' <summary>
''' Compras > Compras (057's ucCompras in 046's frmCompras): a purchase captured in
''' frmCompraIndividual, its lines through 004's product editor in frmCapturarProducto, saved with
''' its payment terms in frmFormaDePago.
''' </summary>
Public Class Prueba057Compras
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' The program after its start-up (Sesion.Iniciar), with the catalogue rows the test recorded
    ''' (document types, supplier, brand, department) brought to its combos by Herramientas >
    ''' Actualizar XMLs.
    ''' </summary>
    Friend Shared Function Iniciar() As ALVIVIO.mdiMenuPrincipal
        ' Warehouse 1 with its fiscal regime (the start-up asks for it otherwise), also when a test
        ' recorded it earlier with its name alone; no report prefix, which would stay for later tests.
        Consulta("INSERT IGNORE INTO AVI002ALM (Almacen, Nombre, MonedaNacional) VALUES (1, 'MATRIZ', 'MXN')")
        Consulta("UPDATE AVI002ALM SET ClaveRegimenFiscal = IFNULL(ClaveRegimenFiscal, 601) WHERE Almacen = 1")
        Dim mdi = Sesion.Iniciar()
        CType(mdi.GetType().GetProperty("HerrActualizarXMLs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>A product as the catalogue keeps it, in the line of an earlier purchase; its code.</summary>
    Private Shared Function ProductoComprado(descripcion As String) As String
        Dim producto As String = CStr(Now.Ticks Mod 100000000000L)
        Consulta("INSERT IGNORE INTO AVI002ALM (Almacen, Nombre) VALUES (1, 'MATRIZ')")
        Consulta("INSERT IGNORE INTO AVI002NAV (Almacen, IdNave, Descripcion) VALUES (1, 1, 'NAVE 1')")
        Consulta("INSERT IGNORE INTO AVI002ZNA (Almacen, IdNave, IdZona, Descripcion) VALUES (1, 1, 1, 'ZONA 1')")
        Consulta("INSERT IGNORE INTO AVI002ANA (Almacen, IdNave, IdZona, IdAnaquel, Descripcion) VALUES (1, 1, 1, 1, 'ANAQUEL 1')")
        ' The editor's catalogues: a brand, a department with its family and a presentation.
        Consulta("INSERT INTO AVI013MAR (Descripcion) SELECT 'SIN MARCA' FROM DUAL WHERE NOT EXISTS (SELECT * FROM AVI013MAR)")
        Consulta("REPLACE INTO AVI007DEP (Departamento, Descripcion, Usuario) VALUES (957, 'COMPRAS', 'CAJERO1')")
        Consulta("REPLACE INTO AVI008FAM (Familia, Departamento, Descripcion, Usuario) VALUES (957, 957, 'TORNILLERIA', 'CAJERO1')")
        Consulta("INSERT INTO AVI009PRE (Descripcion, Usuario) SELECT 'PIEZA', 'CAJERO1' FROM DUAL WHERE NOT EXISTS (SELECT * FROM AVI009PRE)")
        Consulta("INSERT INTO AVI014PLP (Lista, Descripcion, `Mostrar como opcion de precio`) VALUES (1, 'LISTA 1', 1) ON DUPLICATE KEY UPDATE `Mostrar como opcion de precio` = 1")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha) VALUES (1, 1, 'F', NOW())")
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, Contenido, ClaveUnidad, Almacen, Nave, Zona, Anaquel, Cantidad, Costo) " &
                 "VALUES ((SELECT MAX(IdCompraE) FROM AVI014COM), @v0, @v1, '31161500', 1, 'H87', 1, 1, 1, 1, 1, 1)", producto, descripcion)
        Consulta("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES (@v0, @v1)", producto, descripcion)
        Return producto
    End Function

    Private Shared Sub Teclear(caja As Control, texto As String)
        caja.Text = texto
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Nuevo: leaving the remission box with a remission the supplier already has warns that the
    ''' document exists (sp_ValidarDocumentoDeCompra); accepted with no products it is refused with the
    ''' capture's own message, and no purchase of that supplier is saved.
    ''' </summary>
    <Fact>
    Public Sub UnaCompraSinProductosNoSeGraba()
        Consulta("REPLACE INTO AVI003TDD (TipoDeDocumento, Descripcion, MostrarEnCompras, PermitirCapturaDirecta) VALUES ('F', 'FACTURA', 1, 1), ('R', 'REMISION', 1, 1)")
        Dim proveedor = 957
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (957, 'PROVEEDOR COMPRAS')")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, Remision) SELECT 1, 957, 'R', NOW(), 'R-200' FROM DUAL " &
                 "WHERE NOT EXISTS (SELECT * FROM AVI014COM WHERE Proveedor = 957 AND TipoDeDocumento = 'R' AND Remision = 'R-200')")
        Dim antes = CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE Proveedor = 957")(0))
        Dim nombre As String = Nothing
        Dim errores As New List(Of String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Iniciar()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Assert.Equal("frmCompras", f.Name)
            Prueba046Catalogos.CuandoAbra("frmCompraIndividual",
                Sub(c)
                    Try
                        CType(Caja(c, "cmbTipoDeDocumento"), ComboBox).SelectedValue = "R"
                        Teclear(Caja(c, "tbProveedor"), CStr(proveedor))
                        nombre = Caja(c, "tbNombreProveedor").Text
                        Sesion.Escribir(Caja(c, "tbRemision"), "R-200") : Sesion.Salir(Caja(c, "tbRemision"))
                        Caja(c, "tbTotalSurtido").Text = "73.00"
                        CType(Caja(c, "btnAceptar"), Button).PerformClick()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If c.Visible Then c.Close()
                End Sub)
            CType(Caja(f, "btnAgregar"), Button).PerformClick()
            Assert.Empty(errores)
            Assert.Equal("PROVEEDOR COMPRAS", nombre)
            Assert.Equal(2, contestador.Mensajes.Count)
            Assert.StartsWith("El documento que intenta ingresar ya existe en la base de datos.", contestador.Mensajes(0))
            Assert.StartsWith("Debe agregar los productos del documento", contestador.Mensajes(1))
            Assert.Equal(antes, CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE Proveedor = 957")(0)))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Compras > Compras > Nuevo: a remission from supplier 957 with the products given (code,
    ''' quantity, cost, description) captured in 004's editor with their SAT key, presentation,
    ''' family, sale price and tax; then aceptar (when given) goes on with the capture. Gives back
    ''' the grid's rows and adds the messages shown to mensajes.
    ''' </summary>
    Private Shared Function CapturarCompra(remision As String, lineas As Object()(), mensajes As List(Of String), Optional aceptar As Action(Of Form) = Nothing, Optional antes As Action(Of Form) = Nothing) As Integer
        Consulta("REPLACE INTO AVI003TDD (TipoDeDocumento, Descripcion, MostrarEnCompras, PermitirCapturaDirecta) VALUES ('F', 'FACTURA', 1, 1), ('R', 'REMISION', 1, 1)")
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (957, 'PROVEEDOR COMPRAS')")
        ProductoComprado("CLAVO")
        ' Earlier runs' purchases of this remission, which leaving the box would report as repeated.
        Consulta("UPDATE AVI014COM SET Remision = NULL WHERE Proveedor = 957 AND Remision = @v0", remision)
        Dim departamento = 957
        ' The local store the start-up creates, where the editor keeps the products' descriptions.
        Call New clsAVI7NL.clsSQLite().CreaBaseDeDatosSqlLite()
        Dim errores As New List(Of String)
        Dim renglones As Integer = 0
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Iniciar()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Prueba046Catalogos.CuandoAbra("frmCompraIndividual",
                Sub(c)
                    Try
                        CType(Caja(c, "cmbTipoDeDocumento"), ComboBox).SelectedValue = "R"
                        Teclear(Caja(c, "tbProveedor"), "957")
                        Sesion.Escribir(Caja(c, "tbRemision"), remision) : Sesion.Salir(Caja(c, "tbRemision"))
                        If antes IsNot Nothing Then antes(c)
                        For Each linea In lineas
                            Prueba046Catalogos.CuandoAbra("frmCapturarProducto",
                                Sub(p)
                                    Try
                                        Dim codigo = Caja(p, "tbProducto")
                                        Teclear(codigo, CStr(linea(0)))
                                        ' Leaving the code checks it (a new one).
                                        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(codigo, {New System.ComponentModel.CancelEventArgs()})
                                        Caja(p, "tbDescripcion").Text = CStr(linea(3))
                                        Caja(p, "tbClaveSAT").Text = "31161500"
                                        Caja(p, "tbDescripcionSAT").Text = "TORNILLOS"
                                        CType(Caja(p, "cmbPresentacion"), ComboBox).SelectedIndex = 0
                                        CType(Caja(p, "cmbDepartamento"), ComboBox).SelectedValue = departamento
                                        CType(Caja(p, "cmbFamilia"), ComboBox).SelectedIndex = 0
                                        Caja(p, "tbCantidad").Text = CStr(linea(1))
                                        Caja(p, "tbCosto").Text = CStr(linea(2))
                                        ' IVA at 16 %, ticked with a click (on the prices tab), and its sale price in list 1.
                                        Dim impuestos = CType(Caja(p, "dgvImpTra"), DataGridView)
                                        Prueba004Productos.Clic(impuestos, 2, impuestos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "002" AndAlso CStr(r.Cells(1).Value) = "16").Index)
                                        Dim listas = CType(Caja(p, "dgvListasDePrecios"), DataGridView)
                                        listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = CDec(linea(2)) * 2
                                        ' The user clicks Aceptar, which takes the focus from the code.
                                        p.ActiveControl = Caja(p, "btnAceptar")
                                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                                    Catch ex As Exception
                                        errores.Add(ex.ToString())
                                    End Try
                                    If p.Visible Then p.Close()
                                End Sub)
                            CType(Caja(c, "btnAgregarProducto"), Button).PerformClick()
                        Next
                        renglones = CType(Caja(c, "dgvProductos"), DataGridView).Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                        If aceptar IsNot Nothing Then aceptar(c)
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If c.Visible Then c.Close()
                End Sub)
            CType(Caja(f, "btnAgregar"), Button).PerformClick()
            mensajes.AddRange(contestador.Mensajes)
            mdi.Dispose()
        End Using
        Assert.Empty(errores)
        Return renglones
    End Function

    ''' <summary>The last purchase of supplier 957: IdCompraE, TipoDeDocumento, Remision, Almacen.</summary>
    Private Shared Function UltimaCompra() As Object()
        Return Consulta("SELECT IdCompraE, TipoDeDocumento, Remision, Almacen FROM AVI014COM WHERE Proveedor = 957 ORDER BY IdCompraE DESC LIMIT 1")
    End Function

    ''' <summary>
    ''' Nuevo: a remission from a supplier with two products: the purchase is saved with its
    ''' supplier and remission, its lines with their quantities and costs, the capture lists them,
    ''' and the branch's stock of each product rises by its quantity.
    ''' </summary>
    <Fact>
    Public Sub UnaCompraDeDosProductosSeCaptura()
        Dim lineas = {New Object() {"A" & (Now.Ticks Mod 100000000L), 10D, 2.5D, "CLAVO 2"""}, New Object() {"B" & (Now.Ticks Mod 100000000L), 4D, 12D, "TUERCA 1/4"}}
        Dim mensajes As New List(Of String)
        Assert.Equal(2, CapturarCompra("R-100", lineas, mensajes))
        ' Closing the editor checks again the code it has just registered, and asks whether to use
        ' its data; the box is answered No.
        Assert.All(mensajes, Sub(m) Assert.StartsWith("Ya existe un producto registrado", m))
        Dim compra = UltimaCompra()
        Assert.Equal({"R", "R-100", "1"}, {CStr(compra(1)), CStr(compra(2)), CStr(compra(3))})
        For Each linea In lineas
            Dim renglon = Consulta("SELECT Cantidad, Costo, Descripcion FROM AVI014COMD WHERE IdCompraE = @v0 AND Producto = @v1", compra(0), linea(0))
            Assert.Equal(CDec(linea(1)), CDec(renglon(0)))
            Assert.Equal(CDec(linea(2)), CDec(renglon(1)))
            Assert.Equal(CDec(linea(1)) * CDec(linea(2)), CDec(Consulta("SELECT Importe FROM AVI014COMD WHERE IdCompraE = @v0 AND Producto = @v1", compra(0), linea(0))(0)))
            Assert.Equal(CDec(linea(1)), CDec(Consulta("SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = 1 AND Producto = @v0", linea(0))(0)))
        Next
    End Sub

    ''' <summary>
    ''' Nuevo, two products (73.00 and 11.68 of VAT): 10 typed in the discount percentage, a key at a
    ''' time, takes 10 % off the subtotal and the VAT once; passing through the discount amount box
    ''' afterwards leaves the total as it is.
    ''' </summary>
    <Fact>
    Public Sub UnDescuentoSeAplicaUnaSolaVez()
        Dim lineas = {New Object() {"W" & (Now.Ticks Mod 100000000L), 10D, 2.5D, "CLAVO 8"}, New Object() {"Y" & (Now.Ticks Mod 100000000L), 4D, 12D, "TUERCA 1/8"}}
        Dim totales As New List(Of Decimal)
        CapturarCompra("R-110", lineas, New List(Of String),
            Sub(c)
                Sesion.Escribir(Caja(c, "tbPorcDescuento"), "10")
                totales.Add(CDec(Caja(c, "tbTotalCompraMN").Text))
                Sesion.Escribir(Caja(c, "tbDescuentoMN"), "") : Sesion.Salir(Caja(c, "tbDescuentoMN"))
                totales.Add(CDec(Caja(c, "tbTotalCompraMN").Text))
            End Sub)
        Assert.Equal({76.21D, 76.21D}, totales.Select(Function(t) Math.Round(t, 2)))
    End Sub

    ''' <summary>
    ''' Aceptar on a purchase of two products opens frmFormaDePago; paid in instalments (PPD), two
    ''' every fifteen days, it writes the purchase's payable for its total with its two instalments on
    ''' the dates the screen shows, the first a fortnight after the start.
    ''' </summary>
    <Fact>
    Public Sub UnaCompraACreditoGrabaSuCuentaPorPagar()
        Consulta("REPLACE INTO PeriodosDeTiempo (Periodo, Descripcion, EquivalenciaEnDias) VALUES (15, 'QUINCENAL', 15), (30, 'MENSUAL', 30)")
        Dim lineas = {New Object() {"C" & (Now.Ticks Mod 100000000L), 10D, 2.5D, "CLAVO 3"""}, New Object() {"D" & (Now.Ticks Mod 100000000L), 4D, 12D, "TUERCA 3/8"}}
        Dim total As String = Nothing, fechas As String = Nothing
        Dim errores As New List(Of String)
        Dim mensajes As New List(Of String)
        CapturarCompra("R-300", lineas, mensajes,
            Sub(c)
                ' The remission's total, as the supplier's document says.
                total = Caja(c, "tbTotalCompra").Text
                Caja(c, "tbTotalSurtido").Text = total
                Prueba046Catalogos.CuandoAbra("frmFormaDePago",
                    Sub(p)
                        Try
                            ' The form starts on the first method with no credit: the user picks
                            ' another and then PPD, which opens the credit for the whole total.
                            CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PUE"
                            CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PPD"
                            CType(Caja(p, "nudAbonos"), NumericUpDown).Value = 2
                            CType(Caja(p, "cmbPeriodoDeTiempo"), ComboBox).SelectedValue = 15
                            fechas = String.Join("|", CType(Caja(p, "dgvPagos"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
                            CType(Caja(p, "btnAceptar"), Button).PerformClick()
                        Catch ex As Exception
                            errores.Add(ex.ToString())
                        End Try
                        If p.Visible Then p.Close()
                    End Sub)
                CType(Caja(c, "btnAceptar"), Button).PerformClick()
            End Sub)
        Assert.Empty(errores)
        Dim compra = UltimaCompra()
        Assert.Equal("R-300", CStr(compra(2)))
        Assert.All(mensajes, Sub(m) Assert.StartsWith("Ya existe un producto registrado", m))
        Dim cuenta = Consulta("SELECT TotalAPagar, CantidadDeAbonos, PeriodoDeTiempo, (SELECT COUNT(*) FROM AVI016CPG g WHERE g.IdCompraE = x.IdCompraE) FROM AVI016CXP x WHERE IdCompraE = @v0", compra(0))
        Assert.Equal(CDec(total), CDec(cuenta(0)))
        Assert.Equal({2, 15, 2}, {CInt(cuenta(1)), CInt(cuenta(2)), CInt(cuenta(3))})
        Assert.StartsWith(Today.AddDays(15).ToString("yyyy-MM-dd") & "|", fechas)
        Assert.Equal(fechas, CStr(Consulta("SELECT GROUP_CONCAT(DATE_FORMAT(FechaProgramada, '%Y-%m-%d') ORDER BY IdAbonoE SEPARATOR '|') FROM AVI016CPG WHERE IdCompraE = @v0", compra(0))(0)))
    End Sub

    ''' <summary>
    ''' Modificar on a captured purchase of two products bought in two instalments: the remission is
    ''' typed anew, the second product deleted from the grid (sp_BorrarProductoDeCompra), the
    ''' remission's total typed again, and Aceptar saves the header (sp_ActualizarCompraEncabezado) and
    ''' its payable for the new total in two instalments (sp_ModificarCuentaPorPagar); opened again,
    ''' Borrar todo deletes the line left (sp_BorrarProductosDeCompra).
    ''' </summary>
    <Fact>
    Public Sub UnaCompraSeModificaYSeBorranSusProductos()
        Consulta("REPLACE INTO PeriodosDeTiempo (Periodo, Descripcion, EquivalenciaEnDias) VALUES (15, 'QUINCENAL', 15), (30, 'MENSUAL', 30)")
        Dim lineas = {New Object() {"T" & (Now.Ticks Mod 100000000L), 10D, 2.5D, "CLAVO 7"}, New Object() {"U" & (Now.Ticks Mod 100000000L), 4D, 12D, "TUERCA 7/8"}}
        CapturarCompra("R-800", lineas, New List(Of String),
            Sub(c)
                Caja(c, "tbTotalSurtido").Text = Caja(c, "tbTotalCompra").Text
                Prueba046Catalogos.CuandoAbra("frmFormaDePago",
                    Sub(p)
                        CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PUE"
                        CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PPD"
                        CType(Caja(p, "nudAbonos"), NumericUpDown).Value = 2
                        CType(Caja(p, "cmbPeriodoDeTiempo"), ComboBox).SelectedValue = 15
                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                        If p.Visible Then p.Close()
                    End Sub)
                CType(Caja(c, "btnAceptar"), Button).PerformClick()
            End Sub)
        Dim compra = UltimaCompra()
        Assert.Equal("R-800", CStr(compra(2)))
        Dim errores As New List(Of String)
        Dim mensajes As New List(Of String)
        Dim Modificar =
            Sub(accion As Action(Of Form))
                Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
                    Dim mdi = Iniciar()
                    EnLaCompra(mdi, compra, errores, "btnModificar", "frmCompraIndividual", accion)
                    mensajes.AddRange(contestador.Mensajes)
                    mdi.Dispose()
                End Using
            End Sub
        Modificar(
            Sub(c)
                Sesion.Escribir(Caja(c, "tbRemision"), "R-801") : Sesion.Salir(Caja(c, "tbRemision"))
                Dim productos = CType(Caja(c, "dgvProductos"), DataGridView)
                Dim renglon = productos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(3).Value) = CStr(lineas(1)(0))).Index
                GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(productos, {New DataGridViewCellEventArgs(productos.Columns("dgvBorrar").Index, renglon)})
                Application.DoEvents()
                Sesion.Escribir(Caja(c, "tbTotalSurtido"), "25.00") : Sesion.Salir(Caja(c, "tbTotalSurtido"))
                CType(Caja(c, "btnAceptar"), Button).PerformClick()
            End Sub)
        Assert.True(errores.Count = 0, String.Join(vbLf, errores))
        Assert.Equal(2, mensajes.Count)
        Assert.StartsWith("Desea borrar el registro del producto [" & CStr(lineas(1)(0)) & "]", mensajes(0))
        Assert.StartsWith("El registro ha sido actualizado correctamente.", mensajes(1))
        Assert.Equal("R-801 25", CStr(Consulta("SELECT CONCAT(Remision, ' ', TotalSurtido * 1e0) FROM AVI014COM WHERE IdCompraE = @v0", compra(0))(0)))
        Assert.Equal(CStr(lineas(0)(0)), CStr(Consulta("SELECT GROUP_CONCAT(Producto) FROM AVI014COMD WHERE IdCompraE = @v0", compra(0))(0)))
        Assert.Equal("25 2 12.5 12.5", CStr(Consulta("SELECT CONCAT(x.TotalAPagar * 1e0, ' ', x.CantidadDeAbonos, ' ', GROUP_CONCAT(g.TotalAPagar * 1e0 ORDER BY g.IdAbonoE SEPARATOR ' ')) " &
                                                     "FROM AVI016CXP x JOIN AVI016CPG g ON g.IdCompraE = x.IdCompraE WHERE x.IdCompraE = @v0 GROUP BY x.IdCompraE", compra(0))(0)))
        mensajes.Clear()
        Modificar(Sub(c) CType(Caja(c, "btnBorraTodo"), Button).PerformClick())
        Assert.True(errores.Count = 0, String.Join(vbLf, errores))
        Assert.StartsWith("Desea borrar todos los productos", mensajes.Single())
        Assert.Equal(0L, CLng(Consulta("SELECT COUNT(*) FROM AVI014COMD WHERE IdCompraE = @v0", compra(0))(0)))
    End Sub

    ''' <summary>
    ''' A purchase against a supplier order (the order number typed and left: its lines and sale prices
    ''' show, sp_ConsultaPedidoConPrecioVenta) whose product was sold on order (PSP): saved with no
    ''' payment terms, Pago on it opens them and, closed, finds the sold line in the order
    ''' (sp_ExistenProductosSPEnLaVenta) and reconciles it: the sale's line now takes its pieces from
    ''' the purchase's (sp_ConciliarOrdenDeCompraYVentaPSP).
    ''' </summary>
    <Fact>
    Public Sub UnaCompraDeUnPedidoConciliaLaVentaSobrePedido()
        Dim producto = "V" & (Now.Ticks Mod 100000000L)
        Consulta("INSERT INTO VentasE (FechaDeVenta, Almacen) VALUES (NOW(), 1)")
        Consulta("INSERT INTO VentasD (IdVentaE, Producto, Descripcion, Cantidad, Precio, Importe, PrecioMN, ImporteMN, ProductoSobrePedido) " &
                 "SELECT MAX(IdVentaE), @v0, 'BISAGRA', 3, 9, 27, 9, 27, TRUE FROM VentasE", producto)
        Dim venta = Consulta("SELECT IdVentaE, IdVentaD FROM VentasD WHERE Producto = @v0", producto)
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (957, 'PROVEEDOR COMPRAS')")
        Dim pedido = Prueba034OrdenDeCompra.Pedido(957, Nothing, producto & ":3:2.5")
        Consulta("UPDATE PedidosD SET ProductoSobrePedido = 1, IdVentaE = @v1, IdVentaD = @v2 WHERE IdPedidoE = @v0", pedido, venta(0), venta(1))
        Dim orden As String = Nothing
        CapturarCompra("R-900", {New Object() {producto, 3D, 2.5D, "BISAGRA"}}, New List(Of String), Nothing,
            Sub(c)
                Sesion.Escribir(Caja(c, "tbOrdenDeCompra"), CStr(pedido))
                Sesion.Salir(Caja(c, "tbOrdenDeCompra"))
                orden = String.Join(";", CType(Caja(c, "dgvProductosOC"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(
                    Function(r) $"{r.Cells(2).Value}|{CDec(r.Cells(1).Value):0.##}|{r.Cells(11).Value}"))
            End Sub)
        Assert.Equal(producto & "|3|9.00", orden)
        Dim compra = UltimaCompra()
        Assert.Equal(CStr(pedido), CStr(Consulta("SELECT OrdenDeCompra FROM AVI014COM WHERE IdCompraE = @v0", compra(0))(0)))
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Iniciar()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Dim compras = CType(Caja(f, "dgvCompras"), DataGridView)
            compras.CurrentCell = compras.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(compra(0))).Cells(0)
            Application.DoEvents()
            Prueba046Catalogos.CuandoAbra("frmFormaDePago", Sub(p) p.Close())
            CType(Caja(f, "btnPago"), Button).PerformClick()
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
        Assert.Equal(CStr(compra(0)) & " " & CStr(Consulta("SELECT IdCompraD FROM AVI014COMD WHERE IdCompraE = @v0", compra(0))(0)),
                     CStr(Consulta("SELECT CONCAT(IdCompraE, ' ', IdCompraD) FROM VentasD WHERE IdVentaD = @v0", venta(1))(0)))
    End Sub

    ''' <summary>
    ''' A purchase in dollars: with the national currency unticked, dollars picked and their rate typed,
    ''' the capture shows its total in national currency at that rate, and its lines and its payable
    ''' (paid in instalments) are saved in dollars at that rate.
    ''' </summary>
    <Fact>
    Public Sub UnaCompraEnDolaresGrabaSuMonedaYTipoDeCambio()
        Consulta("REPLACE INTO PeriodosDeTiempo (Periodo, Descripcion, EquivalenciaEnDias) VALUES (15, 'QUINCENAL', 15), (30, 'MENSUAL', 30)")
        Dim lineas = {New Object() {"Q" & (Now.Ticks Mod 100000000L), 10D, 2.5D, "CLAVO 6"}, New Object() {"S" & (Now.Ticks Mod 100000000L), 4D, 12D, "TUERCA 3/4"}}
        Dim total As String = Nothing, totalMN As String = Nothing
        Dim mensajes As New List(Of String)
        CapturarCompra("R-700", lineas, mensajes,
            Sub(c)
                total = Caja(c, "tbTotalCompra").Text
                totalMN = Caja(c, "tbTotalCompraMN").Text
                Caja(c, "tbTotalSurtido").Text = total
                Prueba046Catalogos.CuandoAbra("frmFormaDePago",
                    Sub(p)
                        CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PUE"
                        CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PPD"
                        CType(Caja(p, "nudAbonos"), NumericUpDown).Value = 2
                        CType(Caja(p, "cmbPeriodoDeTiempo"), ComboBox).SelectedValue = 15
                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                        If p.Visible Then p.Close()
                    End Sub)
                CType(Caja(c, "btnAceptar"), Button).PerformClick()
            End Sub,
            Sub(c)
                ' The user unticks the national currency, picks dollars and types their rate.
                CType(Caja(c, "chbMonedaNacional"), CheckBox).Checked = False
                CType(Caja(c, "cmbMoneda"), ComboBox).SelectedValue = "USD"
                Caja(c, "tbTipoCambio").Text = "17.50"
            End Sub)
        Assert.StartsWith("Verifique el tipo de cambio", mensajes(0))
        ' 73.00 of the lines and their VAT ticked in the editor (16 %).
        Assert.Equal(84.68D, CDec(total))
        Assert.Equal(84.68D * 17.5D, CDec(totalMN))
        Dim compra = UltimaCompra()(0)
        For Each linea In lineas
            Dim renglon = Consulta("SELECT Moneda, TipoCambio FROM AVI014COMD WHERE IdCompraE = @v0 AND Producto = @v1", compra, linea(0))
            Assert.Equal("USD 17.5", renglon(0) & " " & CDec(renglon(1)).ToString("0.##"))
        Next
        Dim cuenta = Consulta("SELECT Moneda, TipoCambio, TotalAPagar FROM AVI016CXP WHERE IdCompraE = @v0", compra)
        Assert.Equal("USD 17.5 84.68", cuenta(0) & " " & CDec(cuenta(1)).ToString("0.##") & " " & CDec(cuenta(2)).ToString("0.##"))
    End Sub

    ''' <summary>
    ''' Nuevo, an invoice (F) read from its CFDI 4.0 file with Leer XML: a national-currency invoice
    ''' with no TipoCambio, of two concepts (2 and 3 pieces), the first with 10.00 of ISR withheld.
    ''' The capture shows the five pieces, the withheld tax and its subtotal in national currency.
    ''' </summary>
    <Fact>
    Public Sub UnaFacturaSeLeeDeSuXML()
        Dim totales As String = Nothing
        LeerFactura("PUE", Sub(c) totales = String.Join("|", {"tbPiezasSurtidas", "tbTotalImpRet", "tbSubTotalMN"}.Select(Function(n) Caja(c, n).Text)))
        Assert.Equal("5.000|10.00|130.00", totales)
    End Sub

    ''' <summary>
    ''' The invoice of UnaFacturaSeLeeDeSuXML whose first concept also carries 8.00 of IEPS: the
    ''' capture's transferred taxes are its 16.00 and 8.00 and the second concept's 4.80.
    ''' </summary>
    <Fact>
    Public Sub UnConceptoConDosImpuestosTrasladadosLosSuma()
        Dim trasladados As String = Nothing
        LeerFactura("PUE", Sub(c) trasladados = Caja(c, "tbTotalImpTra").Text, True)
        Assert.Equal("28.80", trasladados)
    End Sub

    ''' <summary>
    ''' The invoice of UnaFacturaSeLeeDeSuXML paid in instalments (PPD): Aceptar opens the payment
    ''' terms on the XML's method, where the user takes two instalments every fifteen days, and the
    ''' payable is written for the capture's total with them.
    ''' </summary>
    <Fact>
    Public Sub UnaFacturaEnParcialidadesDeSuXMLGrabaSuCredito()
        Consulta("REPLACE INTO PeriodosDeTiempo (Periodo, Descripcion, EquivalenciaEnDias) VALUES (15, 'QUINCENAL', 15), (30, 'MENSUAL', 30)")
        Dim total As String = Nothing, pago As String = Nothing
        LeerFactura("PPD",
            Sub(c)
                total = Caja(c, "tbTotalCompra").Text
                Prueba046Catalogos.CuandoAbra("frmFormaDePago",
                    Sub(p)
                        Dim abonos = CType(Caja(p, "nudAbonos"), NumericUpDown), periodo = CType(Caja(p, "cmbPeriodoDeTiempo"), ComboBox)
                        pago = CStr(CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue) & " " & abonos.Enabled & " " & periodo.Enabled
                        If abonos.Enabled Then abonos.Value = 2
                        If periodo.Enabled Then periodo.SelectedValue = 15
                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                        If p.Visible Then p.Close()
                    End Sub)
                CType(Caja(c, "btnAceptar"), Button).PerformClick()
            End Sub)
        Assert.Equal("PPD True True", pago)
        Dim cuenta = Consulta("SELECT TotalAPagar, CantidadDeAbonos, PeriodoDeTiempo FROM AVI016CXP WHERE IdCompraE = @v0", UltimaCompra()(0))
        Assert.Equal({CDec(total), 2D, 15D}, {CDec(cuenta(0)), CDec(cuenta(1)), CDec(cuenta(2))})
    End Sub

    ''' <summary>
    ''' Compras > Compras > Nuevo, the invoice of supplier 957 that UnaFacturaSeLeeDeSuXML describes,
    ''' paid by the method given, read with Leer XML; then leida goes on with the capture.
    ''' </summary>
    Private Shared Sub LeerFactura(metodo As String, leida As Action(Of Form), Optional ieps As Boolean = False)
        Consulta("REPLACE INTO AVI003TDD (TipoDeDocumento, Descripcion, MostrarEnCompras, PermitirCapturaDirecta) VALUES ('F', 'FACTURA', 1, 1), ('R', 'REMISION', 1, 1)")
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (957, 'PROVEEDOR COMPRAS')")
        Dim xml As String = IO.Path.Combine(IO.Path.GetTempPath(), "factura" & Now.Ticks & ".xml")
        IO.File.WriteAllText(xml,
            "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<cfdi:Comprobante xmlns:cfdi=""http://www.sat.gob.mx/cfd/4"" Version=""4.0"" Serie=""X"" Folio=""" & (Now.Ticks Mod 100000000L) & """ Fecha=""2024-03-01T10:00:00"" " &
            "FormaPago=""" & If(metodo = "PPD", "99", "01") & """ SubTotal=""130.00"" Moneda=""MXN"" Total=""140.80"" TipoDeComprobante=""I"" MetodoPago=""" & metodo & """ LugarExpedicion=""01000"">" &
            "<cfdi:Emisor Rfc=""AAA010101AAA"" Nombre=""PROVEEDOR COMPRAS"" RegimenFiscal=""601""/>" &
            "<cfdi:Conceptos>" &
            "<cfdi:Concepto ClaveProdServ=""31161500"" NoIdentificacion=""X1"" Cantidad=""2"" ClaveUnidad=""H87"" Descripcion=""TORNILLO"" ValorUnitario=""50.00"" Importe=""100.00"" ObjetoImp=""02"">" &
            "<cfdi:Impuestos><cfdi:Traslados><cfdi:Traslado Base=""100.00"" Impuesto=""002"" TipoFactor=""Tasa"" TasaOCuota=""0.160000"" Importe=""16.00""/>" &
            If(ieps, "<cfdi:Traslado Base=""100.00"" Impuesto=""003"" TipoFactor=""Tasa"" TasaOCuota=""0.080000"" Importe=""8.00""/>", "") & "</cfdi:Traslados>" &
            "<cfdi:Retenciones><cfdi:Retencion Base=""100.00"" Impuesto=""001"" TipoFactor=""Tasa"" TasaOCuota=""0.100000"" Importe=""10.00""/></cfdi:Retenciones></cfdi:Impuestos></cfdi:Concepto>" &
            "<cfdi:Concepto ClaveProdServ=""31161500"" NoIdentificacion=""X2"" Cantidad=""3"" ClaveUnidad=""H87"" Descripcion=""TUERCA"" ValorUnitario=""10.00"" Importe=""30.00"" ObjetoImp=""02"">" &
            "<cfdi:Impuestos><cfdi:Traslados><cfdi:Traslado Base=""30.00"" Impuesto=""002"" TipoFactor=""Tasa"" TasaOCuota=""0.160000"" Importe=""4.80""/></cfdi:Traslados></cfdi:Impuestos></cfdi:Concepto>" &
            "</cfdi:Conceptos></cfdi:Comprobante>")
        Dim errores As New List(Of String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Iniciar()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Prueba046Catalogos.CuandoAbra("frmCompraIndividual",
                Sub(c)
                    Try
                        CType(Caja(c, "cmbTipoDeDocumento"), ComboBox).SelectedValue = "F"
                        Teclear(Caja(c, "tbProveedor"), "957")
                        ElegirArchivo(xml)
                        CType(Caja(c, "btnLeerXML"), Button).PerformClick()
                        leida(c)
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If c.Visible Then c.Close()
                End Sub)
            CType(Caja(f, "btnAgregar"), Button).PerformClick()
            mdi.Dispose()
        End Using
        Assert.Empty(errores)
    End Sub

    ''' <summary>
    ''' Compras > Compras, the purchase's row chosen and the button clicked: what the user does on
    ''' the window it opens, which is then closed (an exception is kept in errores).
    ''' </summary>
    Private Shared Sub EnLaCompra(mdi As Form, compra As Object(), errores As List(Of String), boton As String, ventana As String, accion As Action(Of Form))
        Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
        Dim compras = CType(Caja(f, "dgvCompras"), DataGridView)
        compras.CurrentCell = compras.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(compra(0))).Cells(0)
        Application.DoEvents()
        Prueba046Catalogos.CuandoAbra(ventana,
            Sub(i)
                Try
                    accion(i)
                Catch ex As Exception
                    errores.Add(ex.ToString())
                End Try
                If i.Visible Then i.Close()
            End Sub)
        CType(Caja(f, boton), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Ingresar on a captured purchase of two products (73.00, with their 11.68 of VAT recorded): 10
    ''' typed in the discount percentage, a key at a time, takes 10 % off the products' subtotal and
    ''' VAT once.
    ''' </summary>
    <Fact>
    Public Sub UnDescuentoAlIngresarSeAplicaUnaSolaVez()
        Dim lineas = {New Object() {"X" & (Now.Ticks Mod 100000000L), 10D, 2.5D, "CLAVO 9"}, New Object() {"Z" & (Now.Ticks Mod 100000000L), 4D, 12D, "TUERCA 9/16"}}
        CapturarCompra("R-410", lineas, New List(Of String))
        Dim compra = UltimaCompra()
        Consulta("INSERT INTO AVI014COMDIMP (IdCompraE, IdCompraD, TipoDeImpuesto, Impuesto, Tasa, Importe, Base) " &
                 "SELECT IdCompraE, IdCompraD, 'T', '002', 16, Cantidad * Costo * 0.16, Cantidad * Costo FROM AVI014COMD WHERE IdCompraE = @v0", compra(0))
        Dim errores As New List(Of String)
        Dim totales As String = Nothing
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Iniciar()
            EnLaCompra(mdi, compra, errores, "btnIngresarCompra", "frmIngresarCompra",
                Sub(i)
                    Sesion.Escribir(Caja(i, "tbPorcDescuento"), "10")
                    totales = String.Join("|", {"tbSubTotal", "tbTotalImpTra", "tbTotalCompra"}.Select(Function(n) Caja(i, n).Text))
                End Sub)
            mdi.Dispose()
        End Using
        Assert.Empty(errores)
        Assert.Equal("65.70|10.512|76.212", totales)
    End Sub

    ''' <summary>
    ''' Paid in instalments (PPD) with no period for them, the payment terms are refused with the
    ''' form's own message and no payable is written.
    ''' </summary>
    <Fact>
    Public Sub UnCreditoSinPeriodoNoSeGraba()
        Dim lineas = {New Object() {"H" & (Now.Ticks Mod 100000000L), 3D, 5D, "CLAVO 5"""}, New Object() {"J" & (Now.Ticks Mod 100000000L), 1D, 9D, "TUERCA 5/8"}}
        Dim mensajes As New List(Of String)
        CapturarCompra("R-500", lineas, mensajes,
            Sub(c)
                Caja(c, "tbTotalSurtido").Text = Caja(c, "tbTotalCompra").Text
                Prueba046Catalogos.CuandoAbra("frmFormaDePago",
                    Sub(p)
                        CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PUE"
                        CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PPD"
                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                        If p.Visible Then p.Close()
                    End Sub)
                CType(Caja(c, "btnAceptar"), Button).PerformClick()
            End Sub)
        Assert.StartsWith("No ha establecido el periodo de tiempo a transcurrir para cada pago.", mensajes.Last())
        Assert.Null(Consulta("SELECT IdCompraE FROM AVI016CXP WHERE IdCompraE = @v0", UltimaCompra()(0)))
    End Sub

    ''' <summary>
    ''' Ingresar on a captured purchase in the list opens frmIngresarCompra with its two products; a
    ''' click on the first one's code opens its line in the product editor and, closed, its row shows the
    ''' line's presentation, department, family, sale price and margin (sp_ConsultaCompraED); once
    ''' their information is validated, Aceptar asks for its payment terms (frmFormaDePago), paid in one
    ''' exhibition and marked as received: the purchase stands received (I) with its payable.
    ''' </summary>
    <Fact>
    Public Sub UnaCompraCapturadaSeIngresa()
        Dim lineas = {New Object() {"E" & (Now.Ticks Mod 100000000L), 6D, 3D, "CLAVO 4"""}, New Object() {"G" & (Now.Ticks Mod 100000000L), 2D, 20D, "TUERCA 1/2"}}
        CapturarCompra("R-400", lineas, New List(Of String))
        Dim compra = UltimaCompra()
        Assert.Equal("R-400", CStr(compra(2)))
        Dim errores As New List(Of String)
        Dim productos As Integer = 0
        Dim procesado As String = Nothing, editado As String = Nothing
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Iniciar()
            EnLaCompra(mdi, compra, errores, "btnIngresarCompra", "frmIngresarCompra",
                Sub(i)
                    Dim rejilla = CType(Caja(i, "dgvProductos"), DataGridView)
                    productos = rejilla.Rows.Count
                    Dim renglon = rejilla.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(3).Value) = CStr(lineas(0)(0)))
                    Prueba046Catalogos.CuandoAbra("frmCapturarProducto",
                        Sub(p)
                            editado = Caja(p, "tbDescripcion").Text
                            p.Close()
                        End Sub)
                    GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(rejilla.Columns("dgvProducto").Index, renglon.Index)})
                    Application.DoEvents()
                    procesado = String.Join("|", {"dgvPresentacion", "dgvDepartamento", "dgvFamilia", "dgvPrecioVenta", "dgvPorcUti"}.Select(Function(c) CStr(renglon.Cells(c).Value)))
                    CType(Caja(i, "btnValidarInformacion"), Button).PerformClick()
                    Prueba046Catalogos.CuandoAbra("frmFormaDePago",
                        Sub(p)
                            Try
                                CType(Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PUE"
                                CType(Caja(p, "chbMarcarIngresado"), CheckBox).Checked = True
                                CType(Caja(p, "btnAceptar"), Button).PerformClick()
                            Catch ex As Exception
                                errores.Add(ex.ToString())
                            End Try
                            If p.Visible Then p.Close()
                        End Sub)
                    CType(Caja(i, "btnAceptar"), Button).PerformClick()
                End Sub)
            Assert.Empty(errores)
            Assert.Equal(2, contestador.Mensajes.Count)
            Assert.StartsWith("Productos con información completa.", contestador.Mensajes(0))
            Assert.StartsWith("Proceso Terminado", contestador.Mensajes(1))
            mdi.Dispose()
        End Using
        Assert.Equal(2, productos)
        Assert.Equal(CStr(lineas(0)(3)), editado)
        Dim presentacion = Consulta("SELECT r.Descripcion FROM AVI014COMD d JOIN AVI009PRE r ON r.Presentacion = d.Presentacion WHERE d.IdCompraE = @v0 AND d.Producto = @v1", compra(0), lineas(0)(0))(0)
        Assert.Equal(presentacion & "|COMPRAS|TORNILLERIA|6.0000|100.00", procesado)
        Assert.Equal("I", CStr(Consulta("SELECT Situacion FROM AVI014COM WHERE IdCompraE = @v0", compra(0))(0)))
        Assert.Equal(58D, CDec(Consulta("SELECT TotalAPagar FROM AVI016CXP WHERE IdCompraE = @v0", compra(0))(0)))
    End Sub

    ''' <summary>
    ''' A workbook with the LAYOUT sheet that Leer XL reads: the place of the stock (warehouse, bay,
    ''' zone and shelf by name in C1, C3, C4, C5) and from row 7 one row per line (code, quantity, cost,
    ''' description), in the given department, with the catalogues' names, four sale prices and 16% VAT.
    ''' </summary>
    Private Shared Function LibroDeInventario(departamento As String, lineas As Object()()) As String
        Dim libro As String = IO.Path.Combine(IO.Path.GetTempPath(), "inventario" & Now.Ticks & ".xlsx")
        ProductoComprado("CLAVO")
        Using xl As New ClosedXML.Excel.XLWorkbook()
            Dim hoja = xl.AddWorksheet("LAYOUT")
            ' Warehouse 1 and its first bay, zone and shelf, under the names they hold now.
            Dim lugar = Consulta("SELECT a.Nombre, n.Descripcion, z.Descripcion, s.Descripcion FROM AVI002ALM a JOIN AVI002NAV n ON n.Almacen = 1 AND n.IdNave = 1 " &
                                 "JOIN AVI002ZNA z ON z.Almacen = 1 AND z.IdNave = 1 AND z.IdZona = 1 JOIN AVI002ANA s ON s.Almacen = 1 AND s.IdNave = 1 AND s.IdZona = 1 AND s.IdAnaquel = 1 WHERE a.Almacen = 1")
            hoja.Cell(1, 3).Value = CStr(lugar(0)) : hoja.Cell(3, 3).Value = CStr(lugar(1)) : hoja.Cell(4, 3).Value = CStr(lugar(2)) : hoja.Cell(5, 3).Value = CStr(lugar(3))
            For i = 0 To lineas.Length - 1
                Dim l = lineas(i)
                Dim valores() As Object = {i + 1, l(1), l(0), "X" & CStr(l(0)), "31161500", l(3), l(2), "MARCA XL", departamento, "TORNILLERIA", "PIEZA", 1, "H87", l(2) * 2, l(2) * 1.8D, l(2) * 1.6D, l(2) * 1.4D, 16}
                For c = 0 To valores.Length - 1
                    hoja.Cell(7 + i, c + 1).Value = ClosedXML.Excel.XLCellValue.FromObject(valores(c))
                Next
            Next
            xl.SaveAs(libro)
        End Using
        Return libro
    End Function

    ''' <summary>Answers the next file dialog with the file given, as the user types its name and accepts.</summary>
    Private Shared Sub ElegirArchivo(archivo As String)
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                If dialogo Is Nothing Then Exit Sub
                Dim controles As New List(Of Control) From {dialogo}
                Dim i As Integer = 0
                While i < controles.Count
                    controles.AddRange(controles(i).Controls.Cast(Of Control))
                    i += 1
                End While
                ' The name box (the dialog's plain drop-down) and its accept button, once both stand.
                Dim nombre = controles.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
                If nombre Is Nothing OrElse dialogo.AcceptButton Is Nothing Then Exit Sub
                reloj.Stop()
                reloj.Dispose()
                nombre.Text = archivo
                CType(dialogo.AcceptButton, Button).PerformClick()
            End Sub
        reloj.Start()
    End Sub

    ''' <summary>
    ''' Compras > Compras > Nuevo, an inventory document (I) of supplier 957: Leer XL reads the workbook
    ''' picked. Gives back the capture's rows (code, quantity, cost) and adds the messages shown and
    ''' the error list's text, when one opens, to mensajes.
    ''' </summary>
    Private Shared Function ImportarInventario(libro As String, mensajes As List(Of String)) As String()
        Consulta("REPLACE INTO AVI003TDD (TipoDeDocumento, Descripcion, MostrarEnCompras, PermitirCapturaDirecta) VALUES ('F', 'FACTURA', 1, 1), ('I', 'INVENTARIO', 1, 1)")
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (957, 'PROVEEDOR COMPRAS')")
        Consulta("INSERT INTO AVI013MAR (Descripcion) SELECT 'MARCA XL' FROM DUAL WHERE NOT EXISTS (SELECT * FROM AVI013MAR WHERE Descripcion = 'MARCA XL')")
        Consulta("INSERT INTO AVI009PRE (Descripcion) SELECT 'PIEZA' FROM DUAL WHERE NOT EXISTS (SELECT * FROM AVI009PRE WHERE Descripcion = 'PIEZA')")
        Dim errores As New List(Of String)
        Dim renglones As New List(Of String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Prueba046Catalogos.CuandoAbra("frmCompraIndividual",
                Sub(c)
                    Try
                        CType(Caja(c, "cmbTipoDeDocumento"), ComboBox).SelectedValue = "I"
                        Teclear(Caja(c, "tbProveedor"), "957")
                        ElegirArchivo(libro)
                        CType(Caja(c, "btnLeerXL"), Button).PerformClick()
                        For Each r As DataGridViewRow In CType(Caja(c, "dgvProductos"), DataGridView).Rows
                            If Not r.IsNewRow Then renglones.Add(r.Cells(3).Value & "|" & CDec(r.Cells(2).Value) & "|" & CDec(r.Cells(10).Value))
                        Next
                        Dim lista = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = "frmListaDeErrores")
                        If lista IsNot Nothing Then mensajes.Add(Caja(lista, "rtbListaDeErrores").Text) : lista.Close()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If c.Visible Then c.Close()
                End Sub)
            CType(Caja(f, "btnAgregar"), Button).PerformClick()
            mensajes.AddRange(contestador.Mensajes)
            mdi.Dispose()
        End Using
        Assert.Empty(errores)
        Return renglones.ToArray()
    End Function

    ''' <summary>
    ''' Leer XL on an inventory document: the two lines of the workbook are saved as one purchase of
    ''' supplier 957 at the place the sheet names, each with its quantity, cost, department, sale price
    ''' of list 1 and its VAT drawn out of the cost; the capture lists them and the stock rises.
    ''' </summary>
    <Fact>
    Public Sub UnInventarioSeImportaDeExcel()
        Dim lineas = {New Object() {"K" & (Now.Ticks Mod 100000000L), 5D, 11.6D, "BROCA 1/4"}, New Object() {"L" & (Now.Ticks Mod 100000000L), 2D, 58D, "BROCA 1/2"}}
        Dim mensajes As New List(Of String)
        Dim renglones = ImportarInventario(LibroDeInventario("COMPRAS", lineas), mensajes)
        Assert.Empty(mensajes)
        Assert.Equal(lineas.Select(Function(l) l(0) & "|" & l(1) & "|" & Format(l(2), "0.00")), renglones)
        Dim compra = Consulta("SELECT IdCompraE, TipoDeDocumento FROM AVI014COM WHERE Proveedor = 957 ORDER BY IdCompraE DESC LIMIT 1")
        Assert.Equal("I", CStr(compra(1)))
        For Each l In lineas
            Dim r = Consulta("SELECT d.Cantidad, d.Costo, d.Departamento, CONCAT(d.Almacen, d.Nave, d.Zona, d.Anaquel), p.Precio, i.Importe FROM AVI014COMD d " &
                             "JOIN AVI015PLP p ON p.Producto = d.Producto AND p.Lista = 1 JOIN AVI014COMDIMP i ON i.IdCompraD = d.IdCompraD AND i.Impuesto = '002' " &
                             "WHERE d.IdCompraE = @v0 AND d.Producto = @v1", compra(0), l(0))
            Assert.Equal({CDec(l(1)), CDec(l(2)), 957D, 1111D, CDec(l(2)) * 1.8D, Math.Round(l(1) * l(2) * 0.16D / 1.16D, 4)},
                         {CDec(r(0)), CDec(r(1)), CDec(r(2)), CDec(r(3)), CDec(r(4)), Math.Round(CDec(r(5)), 4)})
            Assert.Equal(CDec(l(1)), CDec(Consulta("SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = 1 AND Producto = @v0", l(0))(0)))
        Next
    End Sub

    ''' <summary>
    ''' A workbook whose department is not in the catalogue: the import lists the error of each line and
    ''' saves no purchase; also when the department's name holds an apostrophe, a quantity is written in
    ''' letters and a description is left blank.
    ''' </summary>
    <Fact>
    Public Sub UnInventarioConDepartamentoDesconocidoNoSeImporta()
        Dim antes = CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE Proveedor = 957")(0))
        Dim lineas = {New Object() {"M" & (Now.Ticks Mod 100000000L), 1D, 3D, "LIJA"}, New Object() {"N" & (Now.Ticks Mod 100000000L), 4D, 7D, "LIMA"}}
        Dim mensajes As New List(Of String)
        Assert.Empty(ImportarInventario(LibroDeInventario("JARDINERIA", lineas), mensajes))
        Assert.Single(mensajes)
        Assert.Equal(2, Split(mensajes(0), "No se encontró el departamento [JARDINERIA]").Length - 1)
        Assert.Equal(antes, CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE Proveedor = 957")(0)))
        lineas = {New Object() {"O" & (Now.Ticks Mod 100000000L), "DOS", 3D, "LIJA"}, New Object() {"P" & (Now.Ticks Mod 100000000L), 4D, 7D, Nothing}}
        mensajes.Clear()
        Assert.Empty(ImportarInventario(LibroDeInventario("D'ACERO", lineas), mensajes))
        Assert.Single(mensajes)
        Assert.Equal(2, Split(mensajes(0), "No se encontró el departamento [D'ACERO]").Length - 1)
        Assert.Contains("Registro [1]. No tiene asignada una cantidad de producto.", mensajes(0))
        Assert.Contains("Registro [2]. No tiene asignada una descripcion de producto.", mensajes(0))
        Assert.Equal(antes, CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE Proveedor = 957")(0)))
    End Sub

    ''' <summary>
    ''' Procesar keeps the filters for the next time the list opens: the list opened again with a
    ''' period that holds no purchase is empty, and Pago then says there is no document.
    ''' </summary>
    <Fact>
    Public Sub LaListaAbreConElPeriodoDeLaUltimaBusqueda()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Iniciar()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Try
                CType(Caja(f, "chbPorFecha"), CheckBox).Checked = True
                CType(Caja(f, "dtpFechaDesde"), DateTimePicker).Value = New Date(2001, 1, 1)
                CType(Caja(f, "dtpFechaHasta"), DateTimePicker).Value = New Date(2001, 1, 2)
                CType(Caja(f, "btnProcesar"), Button).PerformClick()
                f.Close()
                f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
                Assert.True(CType(Caja(f, "chbPorFecha"), CheckBox).Checked)
                Assert.Equal(New Date(2001, 1, 1), CType(Caja(f, "dtpFechaDesde"), DateTimePicker).Value.Date)
                Assert.Equal(0, CType(Caja(f, "dgvCompras"), DataGridView).Rows.Count)
                CType(Caja(f, "btnPago"), Button).PerformClick()
                Assert.StartsWith("No hay ningun documumento registrado para registrar pago.", Assert.Single(contestador.Mensajes))
            Finally
                ' Searched again with no period, as the other tests open the list.
                CType(Caja(f, "chbPorFecha"), CheckBox).Checked = False
                CType(Caja(f, "btnProcesar"), Button).PerformClick()
                mdi.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Eliminar on a purchase already received (I) asks for an authorization; a supervisor's token used
    ''' in 047's frmUsarTKN lets it go on to the purchase opened for deletion, whose Aceptar deletes it
    ''' with its lines. The token stands used for that purchase, and the purchases list takes input again.
    ''' </summary>
    <Fact>
    Public Sub UnaCompraIngresadaSeEliminaConToken()
        ProductoComprado("CLAVO")
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (957, 'PROVEEDOR COMPRAS')")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Situacion, Fecha, Remision) VALUES (1, 957, 'R', 'I', NOW(), 'R-600')")
        Dim compra = UltimaCompra()
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo) VALUES (@v0, 'P600', 'PIJA', 3, 4)", compra(0))
        Consulta("UPDATE Tokens SET `Fecha de uso` = NOW() WHERE `Fecha de uso` IS NULL")
        Consulta("INSERT INTO Tokens (Cuenta, Fecha) VALUES (0, NOW())")
        Dim token = Consulta("SELECT MAX(Token) FROM Tokens")(0)
        Dim errores As New List(Of String)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Sesion.Iniciar()
            ' The warehouse's storage places reach the purchase through the XML cache.
            Prueba046MenuPropio.Clic(mdi, "HerrActualizarXMLs")
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Dim compras = CType(Caja(f, "dgvCompras"), DataGridView)
            compras.CurrentCell = compras.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(compra(0))).Cells(0)
            Application.DoEvents()
            Prueba046Catalogos.CuandoAbra("frmUsarTKN", Sub(t) CType(Caja(t, "btnUsarToken"), Button).PerformClick())
            Prueba046Catalogos.CuandoAbra("frmCompraIndividual",
                Sub(c)
                    Try
                        CType(Caja(c, "btnAceptar"), Button).PerformClick()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If c.Visible Then c.Close()
                End Sub)
            CType(Caja(f, "btnEliminar"), Button).PerformClick()
            Assert.Empty(errores)
            Assert.Equal(3, contestador.Mensajes.Count)
            Assert.StartsWith("El documento ya ha sido ingresado a existencia.", contestador.Mensajes(0))
            Assert.StartsWith("El registro ha sido eliminado correctamente.", contestador.Mensajes(2))
            Assert.True(f.Enabled)
            mdi.Dispose()
        End Using
        Assert.Equal(0L, CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE IdCompraE = @v0", compra(0))(0)) + CLng(Consulta("SELECT COUNT(*) FROM AVI014COMD WHERE IdCompraE = @v0", compra(0))(0)))
        Assert.Equal(CInt(compra(0)), CInt(Consulta("SELECT `Cuenta de uso` FROM Tokens WHERE Token = @v0", token)(0)))
    End Sub
End Class
