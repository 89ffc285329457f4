Imports System.Reflection
Imports Xunit

''' <summary>
''' Terceros > Proveedores > Devoluciones a proveedor (068's ucDevolucionesProveedor in 046's
''' frmDevolucionesAProveedor): a return of pieces of a saved purchase is made from Agregar and
''' looked up again from the list.
''' </summary>
Public Class Prueba068DevolucionesAProveedor
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' A purchase of two products by supplier 968 in the branch, as 057 saves it (header and lines);
    ''' its number and the two products' codes.
    ''' </summary>
    Private Shared Function CompraGrabada() As Object()
        Dim a = "DA" & (Now.Ticks Mod 100000000L)
        Dim b = "DB" & (Now.Ticks Mod 100000000L)
        Consulta("INSERT IGNORE INTO AVI002ALM (Almacen, Nombre) VALUES (1, 'MATRIZ')")
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (968, 'PROVEEDOR DEVOLUCIONES')")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, Remision, FechaFactura) VALUES (1, 968, 'R', NOW(), 'R-68', NOW())")
        Dim compra = CInt(Consulta("SELECT MAX(IdCompraE) FROM AVI014COM")(0))
        For Each linea In {New Object() {a, "CLAVO 68", 10, 2.5D}, New Object() {b, "TUERCA 68", 4, 12D}}
            Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Almacen, Cantidad, Costo) VALUES (@v0, @v1, @v2, 1, @v3, @v4)",
                     compra, linea(0), linea(1), linea(2), linea(3))
            Consulta("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES (@v0, @v1)", linea(0), linea(1))
        Next
        Return {compra, a, b}
    End Function

    Private Shared Function Existencia(producto As Object) As Decimal
        Return CDec(Consulta("SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = 1 AND Producto = @v0", producto)(0))
    End Function

    ''' <summary>Enters a grid row and clicks its cell in column columna, as the user does.</summary>
    Friend Shared Sub Clic(rejilla As DataGridView, renglon As Integer, columna As Integer)
        rejilla.CurrentCell = rejilla.Rows(renglon).Cells(columna)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(columna, renglon)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Agregar: the purchase is found by its supplier, picked in the search (also after paging back),
    ''' opened for a partial return, refused without a motive, a quantity given up with Escape, then 3
    ''' pieces of the first product and 1 of the second are returned: the return and its lines are
    ''' written with their costs, the branch's stock of each product falls by what went back, and so
    ''' does what is owed for the purchase (bought on credit in two instalments): Cuentas por pagar
    ''' shows its balance lowered by the return's 19.50, taken from its last instalment.
    ''' </summary>
    <Fact>
    Public Sub UnaDevolucionDeDosProductosBajaLaExistenciaYElSaldo()
        Dim datos = CompraGrabada()
        Dim compra = CInt(datos(0))
        Assert.Equal("OK", Consulta("CALL sp_GrabarCuentasPorPagar(@v0, 'MXN', 1, 0, 2, 15, NOW(), 73)", compra)(0))
        ' The supplier search first repeats the search saved by an earlier one (another test's supplier may be gone).
        SaveSetting("AVI7", "AVI010PRV", "BSQ", "PROVEEDOR DEVOLUCIONES")
        Dim errores As New List(Of String)
        Dim cancelado As String = Nothing
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista = Prueba046Catalogos.Abrir(mdi, "TerProDevolucionesAProveedor")
            Assert.Equal("frmDevolucionesAProveedor", lista.Name)
            CType(Caja(lista, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            Dim agregar = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmAgregarDevolucionTP")
            Prueba046Catalogos.CuandoAbra("frmBuscar",
                Sub(b)
                    Caja(b, "tbCadena").Text = "PROVEEDOR DEVOLUCIONES"
                    CType(Caja(b, "btnBuscar"), Button).PerformClick()
                    Dim proveedores = CType(Caja(b, "dgvRegistros"), DataGridView)
                    proveedores.CurrentCell = proveedores.Item(0, 0)
                    CType(Caja(b, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Caja(agregar, "btnBuscarProveedor"), Button).PerformClick()
            Assert.Equal("968", Caja(agregar, "tbProveedor").Text)
            CType(Caja(agregar, "btnBuscar"), Button).PerformClick()
            CType(Caja(agregar, "btnAtras"), Button).PerformClick()
            Dim compras = CType(Caja(agregar, "dgvCompras"), DataGridView)
            Dim fila = compras.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = compra)
            Assert.Equal("PROVEEDOR DEVOLUCIONES|14", $"{fila.Cells(2).Value}|{CDec(fila.Cells(25).Value):0}")
            compras.CurrentCell = fila.Cells(0)
            Application.DoEvents()
            Prueba046Catalogos.CuandoAbra("frmDevolucionDetalle",
                Sub(d)
                    Try
                        Dim renglones = CType(Caja(d, "dgvCompras"), DataGridView)
                        CType(Caja(d, "btnRegistrar"), Button).PerformClick()
                        ' Escape in the quantity box closes it and leaves the line as it was.
                        Prueba046Catalogos.CuandoAbra("frmPiezasADevolver",
                            Sub(p)
                                GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Caja(p, "tbCantidad"), {New KeyPressEventArgs(ChrW(27))})
                            End Sub)
                        Clic(renglones, 0, 13)
                        cancelado = CStr(renglones(13, 0).Value)
                        For Each piezas In {3, 1}
                            Dim renglon = If(piezas = 3, 0, 1)
                            Prueba046Catalogos.CuandoAbra("frmPiezasADevolver",
                                Sub(p)
                                    Caja(p, "tbCantidad").Text = CStr(piezas)
                                    CType(Caja(p, "btnAceptar"), Button).PerformClick()
                                End Sub)
                            Clic(renglones, renglon, 13)
                        Next
                        Caja(d, "tbMotivo").Text = "PIEZAS DAÑADAS"
                        CType(Caja(d, "btnRegistrar"), Button).PerformClick()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If d.Visible Then d.Close()
                End Sub)
            CType(Caja(agregar, "btnDevolucionP"), Button).PerformClick()
            Assert.Empty(errores)
            Assert.Equal("", cancelado)
            Assert.Single(contestador.Mensajes)
            Assert.StartsWith("Especifique el motivo de la devolucion.", contestador.Mensajes(0))
            agregar.Close()
            mdi.Dispose()
        End Using
        Dim devolucion = Consulta("SELECT IdDevolucionE, Motivo, Usuario FROM AVI014DEVE WHERE IdCompraEO = @v0", compra)
        Assert.Equal("PIEZAS DAÑADAS|" & Sesion.Usuario, $"{devolucion(1)}|{devolucion(2)}")
        Assert.Equal("3.00 2.50|1.00 12.00",
                     CStr(Consulta("SELECT GROUP_CONCAT(FORMAT(Cantidad, 2), ' ', FORMAT(CostoMN, 2) ORDER BY IdDevolucionD SEPARATOR '|') FROM AVI014DEVD WHERE IdDevolucionE = @v0", devolucion(0))(0)))
        Assert.Equal(7D, Existencia(datos(1)))
        Assert.Equal(3D, Existencia(datos(2)))
        Assert.Equal("36.50|17.00", CStr(Consulta("SELECT GROUP_CONCAT(FORMAT(TotalAPagar, 2) ORDER BY IdAbonoE SEPARATOR '|') FROM AVI016CPG WHERE IdCompraE = @v0", compra)(0)))
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim cuentas = Prueba046Catalogos.Abrir(mdi, "TerProCuentasPorPagar")
            Caja(cuentas, "tbProveedor").Text = "968"
            CType(Caja(cuentas, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim cuenta = CType(Caja(cuentas, "dgvCuentasPorPagar"), DataGridView).Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = CStr(compra))
            Assert.Equal("53.50", cuenta.Cells(12).Value)
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Consultar: a return of 2 and 1 pieces of a purchase, as the capture writes it, is listed by its
    ''' supplier with its pieces and total, and opens read-only with its motive, its purchase and the
    ''' pieces returned of each line (sp_BuscarDevolucionProveedor).
    ''' </summary>
    <Fact>
    Public Sub UnaDevolucionSeConsultaDesdeLaLista()
        Dim datos = CompraGrabada()
        Dim compra = CInt(datos(0))
        Dim devolucion = CInt(Consulta("CALL sp_GrabarDAPEncabezado(NOW(), @v0, 'CADUCADO', 'CAJERO1')", compra)(1))
        For Each linea In {New Object() {datos(1), 2, 2.5D}, New Object() {datos(2), 1, 12D}}
            Consulta("CALL sp_GrabarDAPDetalle(@v0, @v1, (SELECT IdCompraD FROM AVI014COMD WHERE Producto = @v2), @v3, @v4, 0)",
                     devolucion, compra, linea(0), linea(1), linea(2))
        Next
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista = Prueba046Catalogos.Abrir(mdi, "TerProDevolucionesAProveedor")
            Caja(lista, "tbProveedor").Text = "968"
            CType(Caja(lista, "btnBuscar"), Button).PerformClick()
            Dim devoluciones = CType(Caja(lista, "dgvDevoluciones"), DataGridView)
            Dim fila = devoluciones.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = devolucion)
            Assert.Equal($"{compra}|CADUCADO|3|17.00", $"{fila.Cells(2).Value}|{fila.Cells(7).Value}|{CDec(fila.Cells(8).Value):0}|{CDec(fila.Cells(12).Value):0.00}")
            Clic(devoluciones, fila.Index, 1)
            CType(Caja(lista, "btnConsultar"), Button).PerformClick()
            Application.DoEvents()
            Dim detalle = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmDevolucionDetalle")
            Dim renglones = CType(Caja(detalle, "dgvCompras"), DataGridView)
            Assert.Equal($"{devolucion}|{compra}|CADUCADO|2|1|17.00|False",
                         String.Join("|", Caja(detalle, "tbIdDevolucionE").Text, Caja(detalle, "btnIdCompraE").Text, Caja(detalle, "tbMotivo").Text,
                                     CDec(renglones(13, 0).Value).ToString("0"), CDec(renglones(13, 1).Value).ToString("0"),
                                     Caja(detalle, "tbTotalD").Text, Caja(detalle, "btnRegistrar").Enabled))
            Assert.Empty(contestador.Mensajes)
            detalle.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Devolución total after a partial return of 3 and 1 pieces, of a purchase whose two products were
    ''' bought again later in another branch: the purchase is still found and shows what went back and
    ''' what is left, every line is filled with the pieces still in stock (7 and 3), a line cannot be
    ''' changed on its own, and once registered nothing of the purchase is left in stock.
    ''' </summary>
    <Fact>
    Public Sub UnaDevolucionTotalDevuelveLoQueQuedaEnExistencia()
        Dim datos = CompraGrabada()
        Dim compra = CInt(datos(0))
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha) VALUES (2, 968, 'R', NOW())")
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Almacen, Cantidad, Costo) " &
                 "SELECT (SELECT MAX(IdCompraE) FROM AVI014COM), Producto, Descripcion, 2, 5, Costo FROM AVI014COMD WHERE IdCompraE = @v0", compra)
        Dim anterior = CInt(Consulta("CALL sp_GrabarDAPEncabezado(NOW(), @v0, 'DAÑADAS', 'CAJERO1')", compra)(1))
        For Each linea In {New Object() {datos(1), 3}, New Object() {datos(2), 1}}
            Consulta("CALL sp_GrabarDAPDetalle(@v0, @v1, (SELECT IdCompraD FROM AVI014COMD WHERE IdCompraE = @v1 AND Producto = @v2), @v3, 1, 0)", anterior, compra, linea(0), linea(1))
        Next
        Dim errores As New List(Of String)
        Dim devolver As String = Nothing
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista = Prueba046Catalogos.Abrir(mdi, "TerProDevolucionesAProveedor")
            CType(Caja(lista, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            Dim agregar = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmAgregarDevolucionTP")
            Caja(agregar, "tbProveedor").Text = "968"
            CType(Caja(agregar, "btnBuscar"), Button).PerformClick()
            Dim compras = CType(Caja(agregar, "dgvCompras"), DataGridView)
            Dim fila = compras.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = compra)
            Assert.Equal("4|10", $"{CDec(fila.Cells(26).Value):0}|{CDec(fila.Cells(32).Value):0}")
            compras.CurrentCell = fila.Cells(0)
            Application.DoEvents()
            Prueba046Catalogos.CuandoAbra("frmDevolucionDetalle",
                Sub(d)
                    Try
                        Dim renglones = CType(Caja(d, "dgvCompras"), DataGridView)
                        devolver = $"{CDec(renglones(13, 0).Value):0}|{CDec(renglones(13, 1).Value):0}"
                        Clic(renglones, 0, 13)
                        Caja(d, "tbMotivo").Text = "FIN DE TEMPORADA"
                        CType(Caja(d, "btnRegistrar"), Button).PerformClick()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If d.Visible Then d.Close()
                End Sub)
            CType(Caja(agregar, "btnDevolucionT"), Button).PerformClick()
            Assert.Empty(errores)
            Assert.Equal("7|3", devolver)
            Assert.Single(contestador.Mensajes)
            Assert.StartsWith("En devoluciones totales NO se permite modificar", contestador.Mensajes(0))
            agregar.Close()
            mdi.Dispose()
        End Using
        Assert.Equal("7.00|3.00", CStr(Consulta("SELECT GROUP_CONCAT(FORMAT(Cantidad, 2) ORDER BY IdDevolucionD SEPARATOR '|') FROM AVI014DEVD WHERE IdCompraEO = @v0 AND IdDevolucionE <> @v1", compra, anterior)(0)))
        Assert.Equal(0D, Existencia(datos(1)))
        Assert.Equal(0D, Existencia(datos(2)))
    End Sub

    ''' <summary>
    ''' Agregar: one piece of a line that cost 0.40 given back (a total under 0.50) is registered
    ''' with its cost. Folios ticked and their box cleared bound nothing, in Agregar and in the list.
    ''' A search after it that finds no purchase leaves Devolución parcial nothing to open.
    ''' </summary>
    <Fact>
    Public Sub UnaDevolucionDeCentavosSeRegistra()
        Dim compra = CInt(CompraGrabada()(0))
        Consulta("UPDATE AVI014COMD SET Costo = 0.4 WHERE IdCompraE = @v0", compra)
        Dim errores As New List(Of String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista = Prueba046Catalogos.Abrir(mdi, "TerProDevolucionesAProveedor")
            CType(Caja(lista, "btnAgregar"), Button).PerformClick()
            Application.DoEvents()
            Dim agregar = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmAgregarDevolucionTP")
            For Each pantalla As Control In {agregar, lista}
                CType(Caja(pantalla, "chbUsarFolios"), CheckBox).Checked = True
                Caja(pantalla, "tbFolioDesde").Text = ""
            Next
            Caja(agregar, "tbProveedor").Text = "968"
            CType(Caja(agregar, "btnBuscar"), Button).PerformClick()
            Dim compras = CType(Caja(agregar, "dgvCompras"), DataGridView)
            compras.CurrentCell = compras.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = compra).Cells(0)
            Application.DoEvents()
            Prueba046Catalogos.CuandoAbra("frmDevolucionDetalle",
                Sub(d)
                    Try
                        Prueba046Catalogos.CuandoAbra("frmPiezasADevolver",
                            Sub(p)
                                Caja(p, "tbCantidad").Text = "1"
                                CType(Caja(p, "btnAceptar"), Button).PerformClick()
                            End Sub)
                        Clic(CType(Caja(d, "dgvCompras"), DataGridView), 0, 13)
                        Caja(d, "tbMotivo").Text = "CENTAVOS"
                        CType(Caja(d, "btnRegistrar"), Button).PerformClick()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If d.Visible Then d.Close()
                End Sub)
            CType(Caja(agregar, "btnDevolucionP"), Button).PerformClick()
            Caja(agregar, "tbProveedor").Text = "967"
            CType(Caja(agregar, "btnBuscar"), Button).PerformClick()
            CType(Caja(agregar, "btnDevolucionP"), Button).PerformClick()
            agregar.Close()
            Assert.Empty(errores)
            Assert.Empty(contestador.Mensajes)
            Caja(lista, "tbProveedor").Text = "968"
            CType(Caja(lista, "btnBuscar"), Button).PerformClick()
            Assert.Contains(CType(Caja(lista, "dgvDevoluciones"), DataGridView).Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(2).Value) = compra)
            mdi.Dispose()
        End Using
        Assert.Equal("1.00 0.40", CStr(Consulta("SELECT GROUP_CONCAT(FORMAT(Cantidad, 2), ' ', FORMAT(CostoMN, 2)) FROM AVI014DEVD WHERE IdCompraEO = @v0", compra)(0)))
    End Sub
End Class
