' Checks stock figures end to end: purchases, sales, wastes, transfers, inventories and branches
' are written straight into the tables through Prueba046Catalogos.Consulta. After a login to a
' branch, the screens are driven by their control names. Results are read from the grids, from the
' messages ContestadorDeMensajes collects and from vw_ExistenciasPorProductoPorAlmacen. Product
' codes and branch numbers are derived from the clock so that each run matches only its own rows.
' Sucursal must run before a login to a new branch, and InventarioAbierto before
' CuentasVerificadas. Dialogs are answered by handlers registered with CuandoAbra before the click
' that opens them, or by the timer of CapturarCantidad.
Imports Xunit

''' <summary>
''' Stock, waste and physical inventory on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class PruebaExistencias

    ''' <summary>A product bought in a branch (a purchase of its own) and sold there, in the sales tables.</summary>
    Friend Shared Sub CompraYVenta(producto As String, almacen As Integer, comprado As Decimal, vendido As Decimal)
        ' INSERT IGNORE lets the same product be recorded again, as when it is also bought in a
        ' second branch, without failing on its key; the description is 'TORNILLO ' plus the code,
        ' which the quick lookup searches.
        Prueba046Catalogos.Consulta("INSERT IGNORE INTO AVI015PRO (Producto, Descripcion) VALUES (@v, CONCAT('TORNILLO ', @v))", producto)
        ' Each call makes a purchase header of its own, from supplier 1, in the branch given.
        Prueba046Catalogos.Consulta($"INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES ({almacen}, 1, NOW())")
        ' The line hangs on MAX(IdCompraE), the header just inserted, at cost 2 with amount
        ' comprado × 2 (10 bought gives 20); the numbers are written into the SQL text and the
        ' product goes as a parameter.
        Prueba046Catalogos.Consulta($"INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) SELECT MAX(IdCompraE), @v, 'TORNILLO', {comprado}, 2, {comprado * 2} FROM AVI014COM", producto)
        ' A sale header of the current moment in the same branch, again one per call.
        Prueba046Catalogos.Consulta($"INSERT INTO VentasE (FechaDeVenta, Almacen) VALUES (NOW(), {almacen})")
        ' The sale line takes price 5; vendido 0 still writes a line of no pieces, which the
        ' by-sale report lists.
        Prueba046Catalogos.Consulta($"INSERT INTO VentasD (IdVentaE, Producto, Descripcion, Cantidad, Precio, Importe) SELECT MAX(IdVentaE), @v, 'TORNILLO', {vendido}, 5, {vendido * 5} FROM VentasE", producto)
    End Sub

    ''' <summary>
    ''' A branch a test logs in to, with the fiscal regime and the currency (code and name) the login
    ''' reads; a branch already recorded keeps its name and gets what it lacks of them.
    ''' </summary>
    Friend Shared Sub Sucursal(almacen As Integer, nombre As String)
        ' A new branch gets every column; an existing one keeps its name, gets RFC and regime only
        ' where they are NULL, and the currency code and name where they are NULL or empty.
        Prueba046Catalogos.Consulta($"INSERT INTO AVI002ALM (Almacen, Nombre, RFC, ClaveRegimenFiscal, MonedaNacional, MonedaNacionalNombre) VALUES ({almacen}, @v, 'EKU9003173C9', 601, 'MXN', 'PESO MEXICANO') " &
                                    "ON DUPLICATE KEY UPDATE RFC = IFNULL(RFC, 'EKU9003173C9'), ClaveRegimenFiscal = IFNULL(ClaveRegimenFiscal, 601), " &
                                    "MonedaNacional = IFNULL(NULLIF(MonedaNacional, ''), 'MXN'), MonedaNacionalNombre = IFNULL(NULLIF(MonedaNacionalNombre, ''), 'PESO MEXICANO')", nombre)
    End Sub

    ''' <summary>
    ''' The program started and logged in to a branch, with Herramientas > Actualizar XMLs pressed so
    ''' that its screens list the branches and products just recorded.
    ''' </summary>
    Friend Shared Function SesionEn(almacen As Integer) As ALVIVIO.mdiMenuPrincipal
        ' Logs in to the branch given.
        Dim mdi = Sesion.Iniciar(almacen)
        ' The menu item is a non-public property of the main form, read by reflection and clicked.
        CType(mdi.GetType().GetProperty("HerrActualizarXMLs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
        Return mdi
    End Function

    ''' <summary>
    ''' The quick stock lookup, opened as 089's order screens open it (ClicEnBtnF4): the text typed
    ''' finds the branch's products with what was bought less what was sold; one sold out is in red.
    ''' </summary>
    <Fact>
    Public Sub LaConsultaRapidaMuestraLoCompradoMenosLoVendido()
        Using contestador As New ContestadorDeMensajes
            ' 'EX' plus up to eight clock digits; the products are the mark with A or B after it.
            Dim marca As String = "EX" & (Now.Ticks Mod 100000000)
            ' In branch 1 A ends with 10 − 3 = 7 and B with 2 − 2 = 0; the 50 of A bought in
            ' branch 2 must stay out of the 7.
            CompraYVenta(marca & "A", 1, 10, 3)
            CompraYVenta(marca & "B", 1, 2, 2)
            CompraYVenta(marca & "A", 2, 50, 0)
            ' The lookup has no menu item: it is handed the session's data as the order screens hand it.
            Dim mdi = Sesion.Iniciar()
            ' The session's values are shared fields of the global module, hence
            ' GetValue(Nothing); the control receives them before it is initialized.
            Dim Globales = Sesion.Modulo("mdlDefinicionesGlobales")
            Dim f As New melbeTra.frmConsultarExistencias
            With f.UcConsExistencias1
                .BaseDeDatos = Globales.GetField("gBaseDeDatos").GetValue(Nothing)
                .Servidor = Globales.GetField("gServer").GetValue(Nothing)
                .Almacen = Globales.GetField("gAlmacen").GetValue(Nothing)
                .DGyCP = Globales.GetField("dsDGyCP").GetValue(Nothing)
                .NombreDeUsuario = Globales.GetField("gUsuario").GetValue(Nothing)
                ' Called after every property is set, since it is the step that works with them.
                .InicializarControl()
            End With
            f.Show()
            Application.DoEvents()
            ' The description 'TORNILLO ' plus the mark matches both products and no product of an
            ' earlier run.
            Prueba046Catalogos.Caja(f, "tbCadena").Text = "TORNILLO " & marca
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim filas = CType(Prueba046Catalogos.Caja(f, "dgvProductos"), DataGridView).Rows.Cast(Of DataGridViewRow).ToList()
            ' Cell 1 is the product code, cell 3 its stock; the A of branch 2 adds no row.
            Assert.Equal({marca & "A", marca & "B"}, filas.Select(Function(r) CStr(r.Cells(1).Value)))
            Assert.Equal({7D, 0D}, filas.Select(Function(r) CDec(r.Cells(3).Value)))
            ' Only the sold-out row gets a red background; the other has no color of its own,
            ' Color.Empty.
            Assert.Equal({Color.Empty, Color.Red}, filas.Select(Function(r) r.DefaultCellStyle.BackColor))
            Assert.Empty(contestador.Mensajes)
            f.Dispose()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>Answers the quantity dialog (105's clsCapturaValor) with valor when it opens; its wait is returned, to be stopped where no dialog came.</summary>
    Private Shared Function CapturarCantidad(valor As String) As System.Windows.Forms.Timer
        ' A Windows Forms timer ticks on the UI thread and keeps ticking inside a modal dialog's
        ' message loop, so it can find the dialog opened by the click that follows it.
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                ' The dialog is found by its caption among the visible open forms.
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Capturar valor" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                ' Stopped and disposed before answering, so it answers one dialog only.
                reloj.Stop()
                reloj.Dispose()
                Prueba046Catalogos.Caja(f, "tbValor").Text = valor
                CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
            End Sub
        reloj.Start()
        ' The caller keeps the timer so it can stop it when its click opened no dialog.
        Return reloj
    End Function

    ''' <summary>Enters a grid row as a click on it does (its RowEnter runs even when it was current).</summary>
    Private Shared Sub Entrar(rejilla As DataGridView, renglon As Integer, columna As Integer)
        ' Clearing the current cell first makes the next assignment a move even onto the cell
        ' already current, so RowEnter runs.
        rejilla.CurrentCell = Nothing
        rejilla.CurrentCell = rejilla(columna, renglon)
        ' DoEvents lets the messages the move posted be handled before the caller goes on.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Compras > Mermas: Nuevo opens the capture; the branch's latest purchase is found, a quantity of one
    ''' of its lines is taken (accepting with none is refused first), the rest of it by a second click, and a
    ''' third finds none left; saved: the waste is listed and the branch's stock of the product goes down by it.
    ''' </summary>
    <Fact>
    Public Sub UnaMermaBajaLaExistencia()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = "MR" & (Now.Ticks Mod 100000000)
            ' A supplier numbered 700000 to 799999, new for the run, so the purchase found as the
            ' branch's latest is this one.
            Dim proveedor As Integer = 700000 + CInt(Now.Ticks Mod 100000)
            ' INSERT IGNORE keeps the waste type 'CD' when an earlier run already recorded it.
            Prueba046Catalogos.Consulta("INSERT IGNORE INTO AVI018TDM (TipoDeMerma, Descripcion) VALUES ('CD', 'CADUCIDAD')")
            Prueba046Catalogos.Consulta($"INSERT INTO AVI010PRV (Proveedor, Nombre) VALUES ({proveedor}, 'DISTRIBUIDORA')")
            Prueba046Catalogos.Consulta("INSERT INTO AVI015PRO (Producto, Descripcion) VALUES (@v, 'LECHE')", marca)
            Prueba046Catalogos.Consulta($"INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES (1, {proveedor}, NOW())")
            ' Ten pieces at cost 20, amount 200: the whole stock the waste will take.
            Prueba046Catalogos.Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) SELECT MAX(IdCompraE), @v, 'LECHE', 10, 20, 200 FROM AVI014COM", marca)
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ComMermas")
            Prueba046Catalogos.CuandoAbra("frmMerma",
                Sub(f)
                    CType(Prueba046Catalogos.Caja(f, "cmbTipoDeMerma"), ComboBox).SelectedValue = "CD"
                    Prueba046Catalogos.Caja(f, "tbDescripcion").Text = "CADUCADA " & marca
                    Prueba046Catalogos.Caja(f, "tbMotivo").Text = "VENCIO EN ANAQUEL"
                    CType(Prueba046Catalogos.Caja(f, "btnProcesar"), Button).PerformClick()
                    ' Accepted before any product is chosen, so it is refused with the first
                    ' message.
                    CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                    ' Entering the first purchase row loads its lines into dgvProductosPE; the
                    ' first line's quantity cell, column 3, is entered next.
                    Entrar(CType(Prueba046Catalogos.Caja(f, "dgvCompras"), DataGridView), 0, 0)
                    Dim productos = CType(Prueba046Catalogos.Caja(f, "dgvProductosPE"), DataGridView)
                    Entrar(productos, 0, 3)
                    ' Three clicks on the quantity cell: 4 of the 10, then the remaining 6, then
                    ' 1, which finds nothing left and gets 'No hay existencia' instead of the
                    ' dialog.
                    For Each valor In {"4", "6", "1"}
                        Dim espera = CapturarCantidad(valor)
                        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(productos, {New DataGridViewCellEventArgs(3, 0)})
                        ' Stopped after each click, so where no dialog opened the timer does not
                        ' answer a later one.
                        espera.Stop()
                    Next
                    CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Prueba046Catalogos.Caja(lista, "btnNuevo"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("Debe seleccionar productos", contestador.Mensajes(0))
            Assert.Contains("No hay existencia", contestador.Mensajes(1))
            Assert.Contains("Merma generada", contestador.Mensajes.Last())
            ' The waste header joined to its lines and grouped by header: type, branch, user,
            ' total pieces (4 + 6 = 10) and product.
            Dim merma = Prueba046Catalogos.Consulta("SELECT e.TipoDeMerma, e.Almacen, e.Usuario, SUM(d.PiezasMerma), MIN(d.Producto) FROM AVI018MMA e JOIN AVI018MMAD d ON d.IdMermaE = e.IdMermaE WHERE e.Descripcion = @v GROUP BY e.IdMermaE", "CADUCADA " & marca)
            ' CInt before CStr drops any decimals the sum carries, so 10 compares as '10'.
            Assert.Equal({"CD", "1", Sesion.Usuario, "10", marca}, {CStr(merma(0)), CStr(merma(1)), CStr(merma(2)), CStr(CInt(merma(3))), CStr(merma(4))})
            ' 10 bought less 10 wasted leaves no stock of the product in branch 1.
            Assert.Equal(0D, CDec(Prueba046Catalogos.Consulta("SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = 1 AND Producto = @v", marca)(0)))
            Dim rejilla = CType(Prueba046Catalogos.Caja(lista, "dgvRegistros"), DataGridView)
            ' The list of wastes must show the new one by its description.
            Assert.Contains(rejilla.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("Descripcion").Value) = "CADUCADA " & marca)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>A waste of 4 pieces of one purchase line (bought 10) for each product, as the capture saves it; answers its id.</summary>
    Private Shared Function MermaGuardada(descripcion As String, ParamArray productos() As String) As Integer
        Prueba046Catalogos.Consulta("INSERT IGNORE INTO AVI018TDM (TipoDeMerma, Descripcion) VALUES ('CD', 'CADUCIDAD')")
        ' One purchase header, from supplier 1 in branch 1, shared by the lines of every product
        ' in this call.
        Prueba046Catalogos.Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES (1, 1, NOW())")
        ' The waste header is written before its lines so that they can take it as MAX(IdMermaE).
        Prueba046Catalogos.Consulta("INSERT INTO AVI018MMA (Almacen, Fecha, TipoDeMerma, Descripcion, Motivo, Usuario) VALUES (1, NOW(), 'CD', @v, 'ROTO', 'CAJERO1')", descripcion)
        For Each producto In productos
            Prueba046Catalogos.Consulta("INSERT INTO AVI015PRO (Producto, Descripcion) VALUES (@v, 'YOGUR')", producto)
            Prueba046Catalogos.Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) SELECT MAX(IdCompraE), @v, 'YOGUR', 10, 20, 200 FROM AVI014COM", producto)
            ' The waste line copies the ids of the product's purchase line and takes 4 pieces, so
            ' each product ends with 10 − 4 = 6.
            Prueba046Catalogos.Consulta("INSERT INTO AVI018MMAD (IdMermaE, IdCompraE, IdCompraD, Producto, PiezasMerma) SELECT (SELECT MAX(IdMermaE) FROM AVI018MMA), IdCompraE, IdCompraD, Producto, 4 FROM AVI014COMD WHERE Producto = @v", producto)
        Next
        ' The id of the waste header just written, the largest one.
        Return CInt(Prueba046Catalogos.Consulta("SELECT MAX(IdMermaE) FROM AVI018MMA")(0))
    End Function

    Private Shared Function Existencia(producto As String, Optional almacen As Integer = 1) As Decimal
        ' The branch is written into the SQL text and defaults to 1; the product goes as a
        ' parameter.
        Return CDec(Prueba046Catalogos.Consulta("SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = " & almacen & " AND Producto = @v", producto)(0))
    End Function

    ''' <summary>Opens Compras > Mermas and makes the row of the waste current, as a click on it does.</summary>
    Private Shared Function ListaEnLaMerma(mdi As Form, id As Integer) As Form
        Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ComMermas")
        Dim rejilla = CType(Prueba046Catalogos.Caja(lista, "dgvRegistros"), DataGridView)
        ' The row whose first cell is the waste id is entered; First throws when the list does not
        ' show it.
        Entrar(rejilla, rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = id).Index, 0)
        Return lista
    End Function

    ''' <summary>
    ''' Compras > Mermas, Modificar: the waste opens with its lines; one line is removed (asked first) and
    ''' leaves the article count, the description changed and accepted: the removed pieces are back in
    ''' stock, the other line stays.
    ''' </summary>
    <Fact>
    Public Sub ModificarUnaMermaDevuelveElRenglonQuitado()
        ' Respuesta Yes answers the question asked before a line is removed.
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim marca As String = "MM" & (Now.Ticks Mod 100000000)
            ' A and B each bought 10 and wasted 4, so each starts at 6.
            Dim id = MermaGuardada("ROTA " & marca, marca & "A", marca & "B")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista = ListaEnLaMerma(mdi, id)
            Dim articulos As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmMermaMBC",
                Sub(f)
                    Dim renglones = CType(Prueba046Catalogos.Caja(f, "dgvProductosSEL"), DataGridView)
                    ' B's row is found by its product column, and its delete column is clicked.
                    Dim b = renglones.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("dgvProductoS").Value) = marca & "B").Index
                    GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(renglones, {New DataGridViewCellEventArgs(renglones.Columns("dgvBorrarS").Index, b)})
                    ' Read after the removal: one article left, A.
                    articulos = Prueba046Catalogos.Caja(f, "tbArticulos").Text
                    Prueba046Catalogos.Caja(f, "tbDescripcion").Text = "ROTA EN BODEGA " & marca
                    CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Prueba046Catalogos.Caja(lista, "btnModificar"), Button).PerformClick()
            Application.DoEvents()
            ' The question asked before the removal names product B.
            Assert.Contains(marca & "B", contestador.Mensajes(0))
            Assert.Equal("1", articulos)
            Assert.Contains("Merma actualizada", contestador.Mensajes.Last())
            Assert.Equal("ROTA EN BODEGA " & marca, CStr(Prueba046Catalogos.Consulta("SELECT Descripcion FROM AVI018MMA WHERE IdMermaE = " & id)(0)))
            ' A keeps its waste at 6; B's 4 pieces are back, 6 + 4 = 10.
            Assert.Equal({6D, 10D}, {Existencia(marca & "A"), Existencia(marca & "B")})
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>Compras > Mermas, Borrar: the waste is deleted once confirmed, and its pieces are back in stock.</summary>
    <Fact>
    Public Sub BorrarUnaMermaDevuelveSusPiezas()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim marca As String = "MB" & (Now.Ticks Mod 100000000)
            ' One product, 10 bought, 4 wasted: 6 before the deletion.
            Dim id = MermaGuardada("ROTA " & marca, marca)
            Assert.Equal(6D, Existencia(marca))
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista = ListaEnLaMerma(mdi, id)
            ' The screen opened by Borrar is accepted as soon as it opens.
            Prueba046Catalogos.CuandoAbra("frmMermaMBC", Sub(f) CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick())
            CType(Prueba046Catalogos.Caja(lista, "btnBorrar"), Button).PerformClick()
            Application.DoEvents()
            ' Single: the confirmation is the only message the deletion shows.
            Assert.Contains("Desea borrar el registro completo de merma", contestador.Mensajes.Single())
            Assert.Null(Prueba046Catalogos.Consulta("SELECT IdMermaE FROM AVI018MMA WHERE IdMermaE = " & id))
            ' The 4 wasted pieces are back: 6 + 4 = 10.
            Assert.Equal(10D, Existencia(marca))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Productos > Inventario > Inventarios, Nuevo: an inventory of a type with a description is refused
    ''' without shelves; of the branch's two shelves listed in Seleccionar anaqueles only the one ticked is
    ''' saved with it, and the list shows it.
    ''' </summary>
    <Fact>
    Public Sub UnInventarioSeAbreConSusAnaqueles()
        Using contestador As New ContestadorDeMensajes
            ' A branch numbered 800000 to 899999, so its inventory, shelves and list hold only
            ' this run's rows.
            Dim almacen As Integer = 800000 + CInt(Now.Ticks Mod 100000)
            Dim marca As String = "INVENTARIO " & almacen
            Prueba046Catalogos.Consulta("INSERT IGNORE INTO AVI016TDI (TipoDeInventario, Descripcion) VALUES ('GE', 'GENERAL')")
            ' The building, zone and two shelves, 1 LACTEOS and 2 CARNES, that Seleccionar
            ' anaqueles lists for the branch.
            Prueba046Catalogos.Consulta($"INSERT INTO AVI002NAV (Almacen, IdNave, Descripcion) VALUES ({almacen}, 1, 'NAVE A')")
            Prueba046Catalogos.Consulta($"INSERT INTO AVI002ZNA (Almacen, IdNave, IdZona, Descripcion) VALUES ({almacen}, 1, 1, 'ZONA FRIA')")
            Prueba046Catalogos.Consulta($"INSERT INTO AVI002ANA (Almacen, IdNave, IdZona, IdAnaquel, Descripcion) VALUES ({almacen}, 1, 1, 1, 'LACTEOS'), ({almacen}, 1, 1, 2, 'CARNES')")
            ' Written after the shelves and before the login, which reads the branch's regime and
            ' currency.
            Sucursal(almacen, "BODEGA")
            Dim mdi = Sesion.Iniciar(almacen)
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ProInvInventarios")
            Prueba046Catalogos.CuandoAbra("frmInventario",
                Sub(f)
                    CType(Prueba046Catalogos.Caja(f, "cmbTipoDeInventario"), ComboBox).SelectedValue = "GE"
                    Prueba046Catalogos.Caja(f, "tbDescripcion").Text = marca
                    ' The first Aceptar comes before any shelf is chosen and is refused with the
                    ' first message.
                    CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                    Prueba046Catalogos.CuandoAbra("frmSeleccionarAnaqueles",
                        Sub(s)
                            ' Ticks cell 9 of the row whose cell 8 is CARNES; LACTEOS stays
                            ' unticked.
                            CType(Prueba046Catalogos.Caja(s, "dgvInventariosA"), DataGridView).Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(8).Value) = "CARNES").Cells(9).Value = True
                            CType(Prueba046Catalogos.Caja(s, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    ' The shelf selection is registered before its button, and the second Aceptar
                    ' then saves the inventory.
                    CType(Prueba046Catalogos.Caja(f, "btnSeleccionarAnaqueles"), Button).PerformClick()
                    CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Prueba046Catalogos.Caja(lista, "btnNuevo"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("Debe especificar los anaqueles", contestador.Mensajes(0))
            ' The inventory of this branch: id, type and opening user.
            Dim inventario = Prueba046Catalogos.Consulta("SELECT IdInventarioE, TipoDeInventario, UsuarioDeApertura FROM AVI016INVE WHERE Almacen = " & almacen)
            Assert.Contains("se grabo con el numero " & CStr(inventario(0)), contestador.Mensajes.Last())
            Assert.Equal({"GE", Sesion.Usuario}, {CStr(inventario(1)), CStr(inventario(2))})
            ' GROUP_CONCAT of the saved shelves gives only '2', the ticked one.
            Assert.Equal("2", CStr(Prueba046Catalogos.Consulta("SELECT GROUP_CONCAT(Anaquel ORDER BY Anaquel) FROM AVI016INVA WHERE IdInventarioE = " & CStr(inventario(0)))(0)))
            Dim rejilla = CType(Prueba046Catalogos.Caja(lista, "dgvInventarios"), DataGridView)
            ' The list's first row shows the description typed.
            Assert.Equal(marca, CStr(rejilla.Rows(0).Cells("Descripcion").Value))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' An inventory of a new branch over one shelf, opened as Nuevo saves it, with two products bought there;
    ''' answers the branch.
    ''' </summary>
    Friend Shared Function InventarioAbierto(marca As String) As Integer
        ' The same range as the inventory test, giving a branch whose shelf, inventory and
        ' purchases are this run's.
        Dim almacen As Integer = 800000 + CInt(Now.Ticks Mod 100000)
        Prueba046Catalogos.Consulta($"INSERT INTO AVI002NAV (Almacen, IdNave, Descripcion) VALUES ({almacen}, 1, 'NAVE A')")
        Prueba046Catalogos.Consulta($"INSERT INTO AVI002ZNA (Almacen, IdNave, IdZona, Descripcion) VALUES ({almacen}, 1, 1, 'ZONA FRIA')")
        Prueba046Catalogos.Consulta($"INSERT INTO AVI002ANA (Almacen, IdNave, IdZona, IdAnaquel, Descripcion) VALUES ({almacen}, 1, 1, 1, 'LACTEOS')")
        ' The inventory header, type GE, opened by CAJERO1; its shelf 1, 1, 1 is attached under
        ' MAX(IdInventarioE).
        Prueba046Catalogos.Consulta($"INSERT INTO AVI016INVE (Almacen, Fecha, Descripcion, TipoDeInventario, UsuarioDeApertura) VALUES ({almacen}, NOW(), 'ANUAL', 'GE', 'CAJERO1')")
        Prueba046Catalogos.Consulta($"INSERT INTO AVI016INVA (IdInventarioE, Almacen, Nave, Zona, Anaquel) SELECT MAX(IdInventarioE), {almacen}, 1, 1, 1 FROM AVI016INVE")
        ' A bought 10 and B bought 2 in the branch, none sold: the system stock the counts are
        ' compared with.
        CompraYVenta(marca & "A", almacen, 10, 0)
        CompraYVenta(marca & "B", almacen, 2, 0)
        Return almacen
    End Function

    ''' <summary>
    ''' Productos > Inventario > Inventarios, Capturar on the inventory's shelf: a product typed with no quantity
    ''' is refused, two are counted, a repeated one is refused; Verificar then takes a new count of the first
    ''' (Enter on a product code there adds no count).
    ''' </summary>
    <Fact>
    Public Sub LaCuentaDeUnAnaquelSeCapturaYSeVerifica()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = "IC" & (Now.Ticks Mod 100000000)
            Dim almacen = InventarioAbierto(marca)
            ' Written after InventarioAbierto, because the branch number comes from it.
            Sucursal(almacen, "BODEGA")
            Dim mdi = Sesion.Iniciar(almacen)
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ProInvInventarios")
            ' The inventory and then its shelf are entered, so Capturar and Verificar work on that
            ' shelf.
            Entrar(CType(Prueba046Catalogos.Caja(lista, "dgvInventarios"), DataGridView), 0, 0)
            Entrar(CType(Prueba046Catalogos.Caja(lista, "dgvAnaqueles"), DataGridView), 0, 0)
            ' Writes the text, then calls the protected OnKeyPress with character 13, which raises
            ' KeyPress as Enter typed in the box would.
            Dim enter = Sub(f As Form, caja As String, texto As String)
                            Prueba046Catalogos.Caja(f, caja).Text = texto
                            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Prueba046Catalogos.Caja(f, caja), {New KeyPressEventArgs(ChrW(13))})
                        End Sub
            Prueba046Catalogos.CuandoAbra("frmCapturarInventario",
                Sub(f)
                    ' Enter on product A while the quantity is empty is refused with 'Especifique
                    ' una cantidad'; Enter on quantity 7 then counts A.
                    enter(f, "tbProducto", marca & "A")
                    enter(f, "tbCantidad", "7")
                    ' B is counted with 3 through btnAgregar.
                    Prueba046Catalogos.Caja(f, "tbProducto").Text = marca & "B"
                    Prueba046Catalogos.Caja(f, "tbCantidad").Text = "3"
                    CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
                    ' A again with 1 is refused as already counted, the second message.
                    Prueba046Catalogos.Caja(f, "tbProducto").Text = marca & "A"
                    Prueba046Catalogos.Caja(f, "tbCantidad").Text = "1"
                    CType(Prueba046Catalogos.Caja(f, "btnAgregar"), Button).PerformClick()
                    CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Prueba046Catalogos.Caja(lista, "btnCapturar"), Button).PerformClick()
            Application.DoEvents()
            ' Exactly the two refusals so far, nothing on saving.
            Assert.Equal(2, contestador.Mensajes.Count)
            Assert.Contains("Especifique una cantidad", contestador.Mensajes(0))
            Assert.Contains("ya se tiene registrado", contestador.Mensajes(1))
            Prueba046Catalogos.CuandoAbra("frmCapturarInventario",
                Sub(f)
                    Dim rejilla = CType(Prueba046Catalogos.Caja(f, "dgvInventarioE"), DataGridView)
                    ' The quantity 5 is typed before Enter on B's code; that Enter adds no
                    ' verification, so B stays unverified and no message comes.
                    Prueba046Catalogos.Caja(f, "tbCantidad").Text = "5"
                    enter(f, "tbProducto", marca & "B")
                    ' A's row is entered and clicked, then 6 is verified for it.
                    Entrar(rejilla, 0, 0)
                    GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(0, 0)})
                    Prueba046Catalogos.Caja(f, "tbCantidad").Text = "6"
                    CType(Prueba046Catalogos.Caja(f, "btnVerificar"), Button).PerformClick()
                    CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Prueba046Catalogos.Caja(lista, "btnVerificar"), Button).PerformClick()
            Application.DoEvents()
            ' One entry per counted product in id order: product, system stock, count,
            ' verification ('-' when NULL) and capturing user.
            Dim cuenta = Prueba046Catalogos.Consulta("SELECT GROUP_CONCAT(CONCAT_WS(':', Producto, ExistenciaSistema, ExistenciaCaptura, IFNULL(ExistenciaVerificacion, '-'), UsuarioDeCaptura) ORDER BY IdInventarioD) FROM AVI016INVD WHERE Almacen = " & almacen)
            ' A: system 10, counted 7, verified 6; B: system 2, counted 3, not verified; figures
            ' have three decimals as stored.
            Assert.Equal($"{marca}A:10.000:7.000:6.000:{Sesion.Usuario},{marca}B:2.000:3.000:-:{Sesion.Usuario}", CStr(cuenta(0)))
            ' The verification added no message to the two of the capture.
            Assert.Equal(2, contestador.Mensajes.Count)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>The counts of the two products of InventarioAbierto, verified (A: sistemaA in the system, 6 counted; B: 2 and 5).</summary>
    Friend Shared Sub CuentasVerificadas(marca As String, almacen As Integer, Optional sistemaA As Integer = 10)
        ' Each entry gives the product suffix, the system stock and the count; the count is also
        ' the verification, both by CAJERO1, at purchase price 2.
        For Each cuenta In {({"A", CStr(sistemaA), "6"}), ({"B", "2", "5"})}
            Prueba046Catalogos.Consulta($"INSERT INTO AVI016INVD (IdInventarioE, Almacen, Nave, Zona, Anaquel, Producto, ExistenciaSistema, PrecioCompra, ExistenciaCaptura, FechaDeCaptura, UsuarioDeCaptura, ExistenciaVerificacion, FechaDeVerificacion, UsuarioDeVerificacion) SELECT MAX(IdInventarioE), {almacen}, 1, 1, 1, @v, {cuenta(1)}, 2, {cuenta(2)}, NOW(), 'CAJERO1', {cuenta(2)}, NOW(), 'CAJERO1' FROM AVI016INVE", marca & cuenta(0))
        Next
    End Sub

    ''' <summary>
    ''' Productos > Inventario > Aplicar inventario: Buscar lists the branch's inventory, its shelf is applied; each counted
    ''' product is applied to its first purchase line through the adjustment dialog, which proposes the difference to the
    ''' stock the count was taken against (A, bought twice, 15: an exit of 9; B: an entry of 3), so the stock becomes the
    ''' count; a product already applied is refused; the inventory is applied. The stock inquiries (Productos > Reportes >
    ''' Existencias, Compras > Reportes > Existencias por compra, Ventas > Reportes > Existencias por venta) show what the
    ''' inventory subtracted and added, and the stock it left.
    ''' </summary>
    <Fact>
    Public Sub AplicarUnInventarioDejaLaExistenciaContada()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = "IA" & (Now.Ticks Mod 100000000)
            Dim almacen = InventarioAbierto(marca)
            ' A second purchase of 5 of A makes A's system stock 10 + 5 = 15, which is why
            ' sistemaA is 15 below.
            CompraYVenta(marca & "A", almacen, 5, 0)
            CuentasVerificadas(marca, almacen, 15)
            Sucursal(almacen, "BODEGA")
            ' SesionEn rather than Sesion.Iniciar, so the screens read the new branch's data.
            Dim mdi = SesionEn(almacen)
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ProInvAplicarInventario")
            CType(Prueba046Catalogos.Caja(lista, "btnBuscar"), Button).PerformClick()
            ' Enters the cell and then raises OnCellClick, as a mouse click does: RowEnter first,
            ' CellClick after.
            Dim clic = Sub(rejilla As DataGridView, columna As Integer, renglon As Integer)
                           Entrar(rejilla, renglon, columna)
                           GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(columna, renglon)})
                       End Sub
            ' Column 2 of the first inventory row is clicked before the inventory's first shelf is
            ' entered.
            clic(CType(Prueba046Catalogos.Caja(lista, "dgvInventariosE"), DataGridView), 2, 0)
            Entrar(CType(Prueba046Catalogos.Caja(lista, "dgvInventariosA"), DataGridView), 0, 0)
            Dim propuestas As New List(Of String)
            Prueba046Catalogos.CuandoAbra("frmAplicarInventario",
                Sub(f)
                    Dim productos = CType(Prueba046Catalogos.Caja(f, "dgvProductos"), DataGridView)
                    Dim compras = CType(Prueba046Catalogos.Caja(f, "dgvCompras"), DataGridView)
                    ' For each product: column 6 selects it, the adjustment dialog's handler is
                    ' registered, and a click on the first purchase line's comPiezasAInventario
                    ' opens that dialog.
                    For Each producto In {0, 1}
                        clic(productos, 6, producto)
                        Prueba046Catalogos.CuandoAbra("frmAplicarPI",
                            Sub(d)
                                ' Records whether the dialog proposes an exit or an entry, and its
                                ' quantity: A 15 − 6 = an exit of 9, B 5 − 2 = an entry of 3.
                                propuestas.Add(If(CType(Prueba046Catalogos.Caja(d, "rbSalida"), RadioButton).Checked, "Salida ", "Entrada ") & CDec(Prueba046Catalogos.Caja(d, "tbCantidadAjuste").Text).ToString("0"))
                                Sesion.Escribir(Prueba046Catalogos.Caja(d, "tbMotivo"), "CONTEO ANUAL")
                                CType(Prueba046Catalogos.Caja(d, "btnAceptar"), Button).PerformClick()
                            End Sub)
                        clic(compras, compras.Columns("comPiezasAInventario").Index, 0)
                    Next
                    ' Product A on its first line again: already applied, the single message of
                    ' the test.
                    clic(productos, 6, 0)
                    clic(compras, compras.Columns("comPiezasAInventario").Index, 0)
                    f.Close()
                End Sub)
            CType(Prueba046Catalogos.Caja(lista, "btnAplicarAnaquel"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("ya ha sido aplicado", contestador.Mensajes.Single())
            Assert.Equal({"Salida 9", "Entrada 3"}, propuestas)
            ' A ends with 15 − 9 = 6, B with 2 + 3 = 5.
            Assert.Equal({6D, 5D}, {Existencia(marca & "A", almacen), Existencia(marca & "B", almacen)})
            Dim compra = Prueba046Catalogos.Consulta("SELECT MIN(IdCompraE) FROM AVI014COMD WHERE Producto = @v", marca & "A")(0)
            ' The third column of the procedure's first row: A's first purchase line is left with
            ' 10 − 9 = 1.
            Assert.Equal(1D, CDec(Prueba046Catalogos.Consulta($"CALL sp_ConsultaProductosParaTraspaso({compra})")(2)))
            ' The inventory's movements in id order: added, subtracted, the two motives joined
            ' (one is empty) and user.
            Dim movimientos = Prueba046Catalogos.Consulta("SELECT GROUP_CONCAT(CONCAT_WS(':', CantidadAgregada, CantidadRestada, CONCAT(MotivoDeAgregar, MotivoDeRestar), Usuario) ORDER BY IdMovimiento) FROM AVI016INVM m JOIN AVI016INVE e ON e.IdInventarioE = m.IdInventarioE WHERE e.Almacen = " & almacen)
            Assert.Equal($"0.000:9.000:CONTEO ANUAL:{Sesion.Usuario},3.000:0.000:CONTEO ANUAL:{Sesion.Usuario}", CStr(movimientos(0)))
            ' Aplicado + 0 turns the flag into a number so CONCAT gives '1'; the applying user is
            ' the session's.
            Assert.Equal({"1", Sesion.Usuario}, Prueba046Catalogos.Consulta("SELECT CONCAT(Aplicado + 0), UsuarioDeAplicacion FROM AVI016INVE WHERE Almacen = " & almacen).Select(Function(x) CStr(x)))

            ' Inventory added, subtracted and stock: by branch, of each product.
            Dim f1 = PruebaReportes.AbrirReporte(mdi, "ProRepExistencias", "frmConsultaExistenciasPorAlmacen")
            Dim filtro = Prueba046Catalogos.Caja(f1, "UcFiltroGeneral1")
            ' No department, family, brand, size, colour or model: each is erased with its button.
            For Each Catalogo In {"Departamento", "Familia", "Marca", "Talla", "Color", "Modelo"}
                ' Each catalogue filter is erased with its button so the search is limited by the
                ' text typed only.
                CType(Prueba046Catalogos.Caja(filtro, "btnBorrar" & Catalogo), Button).PerformClick()
            Next
            ' The first order and the first direction.
            CType(Prueba046Catalogos.Caja(filtro, "cmbOrden"), ComboBox).SelectedIndex = 0
            CType(Prueba046Catalogos.Caja(filtro, "cmbDireccion"), ComboBox).SelectedIndex = 0
            Sesion.Escribir(Prueba046Catalogos.Caja(filtro, "tbBuscar"), marca)
            CType(Prueba046Catalogos.Caja(filtro, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim filas = CType(Prueba046Catalogos.Caja(f1, "dgvAlmacenes"), DataGridView).Rows.Cast(Of DataGridViewRow)
            ' The product suffix after the mark, then added, subtracted and stock: A 0, 9, 6 and B
            ' 3, 0, 5.
            Assert.Equal({"A:0:9:6", "B:3:0:5"}, filas.Select(Function(r) $"{CStr(r.Cells(2).Value).Substring(marca.Length)}:{CDec(r.Cells(13).Value):0}:{CDec(r.Cells(14).Value):0}:{CDec(r.Cells(15).Value):0}"))
            f1.Close()
            ' By purchase: the first line of A, the line of B.
            ' The screen looks up the supplier its last search saved (machine-wide): none.
            SaveSetting("AVI7", "CEXC", "PRO", "0")
            Dim f2 = PruebaReportes.AbrirReporte(mdi, "ComRepExistenciasPorCompra", "frmConsultaExistenciasPorCompra")
            ' All suppliers, the local branch and no date range.
            CType(Prueba046Catalogos.Caja(f2, "rbtnTodos"), RadioButton).PerformClick()
            CType(Prueba046Catalogos.Caja(f2, "rbtnLocal"), RadioButton).PerformClick()
            CType(Prueba046Catalogos.Caja(f2, "chbUsarFechas"), CheckBox).Checked = False
            CType(Prueba046Catalogos.Caja(f2, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            ' Line rows have an empty first cell, header rows do not.
            Dim lineas = CType(Prueba046Catalogos.Caja(f2, "dgvCompras"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(0).Value Is Nothing OrElse CStr(r.Cells(0).Value) = "").ToList()
            ' The first purchase line of each product, found by its IdCompraD.
            Dim renglones = {marca & "A", marca & "B"}.Select(Function(p) CInt(Prueba046Catalogos.Consulta("SELECT MIN(IdCompraD) FROM AVI014COMD WHERE Producto = @v", p)(0)))
            ' Each product's first line: added, subtracted and left; A 0, 9, 1 (its second line of
            ' 5 untouched), B 3, 0, 5; Single requires one row per line.
            Assert.Equal({"0:9:1", "3:0:5"}, renglones.Select(Function(id) lineas.Where(Function(r) CInt(r.Cells(3).Value) = id).Select(Function(r) $"{CDec(r.Cells(23).Value):0}:{CDec(r.Cells(24).Value):0}:{CDec(r.Cells(25).Value):0}").Single()))
            f2.Close()
            ' By sale: today's sales of the branch, with each product's inventory and stock.
            Dim f3 = PruebaReportes.AbrirReporte(mdi, "VenRepExistenciasPorVenta", "frmConsultaExistenciasPorVenta")
            ' All records, the local branch, sales of today.
            CType(Prueba046Catalogos.Caja(f3, "rbtnTodos"), RadioButton).PerformClick()
            CType(Prueba046Catalogos.Caja(f3, "rbtnLocal"), RadioButton).PerformClick()
            CType(Prueba046Catalogos.Caja(f3, "dtpFechaVenta"), DateTimePicker).Value = Now
            CType(Prueba046Catalogos.Caja(f3, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            ' Rows with a product code in cell 3 are sale lines.
            Dim vendidos = CType(Prueba046Catalogos.Caja(f3, "dgvVentas"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(3).Value) <> "")
            ' Three sale lines of no pieces, from the three CompraYVenta calls: A, B, then A's
            ' second purchase; each shows its product's figures, 0, 9, 6 and 3, 0, 5.
            Assert.Equal({"A:0:9:6", "B:3:0:5", "A:0:9:6"}, vendidos.Select(Function(r) $"{CStr(r.Cells(3).Value).Substring(marca.Length)}:{CDec(r.Cells(23).Value):0}:{CDec(r.Cells(24).Value):0}:{CDec(r.Cells(25).Value):0}"))
            f3.Close()
            ' Over the whole test the only message is the refusal of the product already applied.
            Assert.Single(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Productos > Inventario > Movimientos: the movements of an applied inventory, listed by its number; Eliminar on
    ''' one (asked first) deletes it, and its product's stock is back to what the system had.
    ''' </summary>
    <Fact>
    Public Sub LosMovimientosDeUnInventarioSeListanYSeBorran()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim marca As String = "IM" & (Now.Ticks Mod 100000000)
            Dim almacen = InventarioAbierto(marca)
            CuentasVerificadas(marca, almacen)
            ' The inventory InventarioAbierto just opened, the largest id.
            Dim inventario = CInt(Prueba046Catalogos.Consulta("SELECT MAX(IdInventarioE) FROM AVI016INVE")(0))
            ' A: added 0 with no motive, subtracted 4 as FALTANTE; B: added 3 as SOBRANTE,
            ' subtracted 0; the text is spliced into the procedure call.
            For Each cuenta In {({"A", "0, '', 4, 'FALTANTE'"}), ({"B", "3, 'SOBRANTE', 0, ''"})}
                ' The count row joined to the product's only purchase line: count id, purchase id
                ' and line id.
                Dim l = Prueba046Catalogos.Consulta("SELECT i.IdInventarioD, d.IdCompraE, d.IdCompraD FROM AVI016INVD i JOIN AVI014COMD d ON d.Producto = i.Producto WHERE i.Producto = @v", marca & cuenta(0))
                Prueba046Catalogos.Consulta($"CALL sp_GrabarMovimientoPorInventario({inventario}, {l(0)}, {l(1)}, {l(2)}, NOW(), {cuenta(1)}, 'CAJERO1')")
            Next
            Sucursal(almacen, "BODEGA")
            Dim mdi = Sesion.Iniciar(almacen)
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ProInvMovimientos")
            ' The number is written with spaces and a period around it; the search must still find
            ' its movements.
            Prueba046Catalogos.Caja(lista, "tbInventarios").Text = $" {inventario}. "
            CType(Prueba046Catalogos.Caja(lista, "btnBuscar"), Button).PerformClick()
            Dim rejilla = CType(Prueba046Catalogos.Caja(lista, "dgvMovimientos"), DataGridView)
            ' Sorted by product so that A's row comes first.
            Dim filas = rejilla.Rows.Cast(Of DataGridViewRow).OrderBy(Function(r) CStr(r.Cells(4).Value)).ToList()
            ' Product, added, subtracted and the two motives joined, one of them empty.
            Assert.Equal({marca & "A:0:4:FALTANTE", marca & "B:3:0:SOBRANTE"}, filas.Select(Function(r) $"{r.Cells(4).Value}:{CInt(r.Cells(10).Value)}:{CInt(r.Cells(12).Value)}:{r.Cells(11).Value}{r.Cells(13).Value}"))
            ' A 10 − 4 = 6, B 2 + 3 = 5 while both movements stand.
            Assert.Equal({6D, 5D}, {Existencia(marca & "A", almacen), Existencia(marca & "B", almacen)})
            ' Eliminar on A's row; the question is answered Yes.
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(rejilla.Columns("dgvEliminar").Index, filas(0).Index)})
            Assert.Contains("será borrado", contestador.Mensajes.Single())
            Assert.Equal(1, rejilla.Rows.Count)
            ' A is back to its system 10; B keeps its 5.
            Assert.Equal({10D, 5D}, {Existencia(marca & "A", almacen), Existencia(marca & "B", almacen)})
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Compras > Transferencia de producto, Nuevo: a purchase of two products in the branch logged in
    ''' to; the transfer is refused without a receiving warehouse, then 4 and 2 pieces are sent to the
    ''' other: the sender's stock goes down by them, the receiver's up, and the list shows the shipment.
    ''' Logged in at the receiving branch, Ingresar on the shipment's entry opens the receiving screen
    ''' with the branch's name and the sender's as its supplier; its lines validated, it is received
    ''' paid in one exhibition (PUE) in cash (01), the method and form stored on the entry.
    ''' </summary>
    <Fact>
    Public Sub UnaTransferenciaMueveLaExistenciaEntreAlmacenes()
        Using contestador As New ContestadorDeMensajes
            ' The sender is even, 820000 to 919998, and the receiver the next odd number, so no
            ' pair overlaps another run's: ticks modulo 50000 of 123 gives 820246 and 820247.
            Dim origen As Integer = 820000 + CInt(Now.Ticks Mod 50000) * 2
            Dim destino As Integer = origen + 1
            Dim marca As String = "TR" & origen
            Sucursal(origen, "ORIGEN")
            Sucursal(destino, "DESTINO " & destino)
            ' A purchase in the sending branch from supplier 1.
            Prueba046Catalogos.Consulta($"INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES ({origen}, 1, NOW())")
            For Each producto In {marca & "A", marca & "B"}
                Prueba046Catalogos.Consulta("INSERT INTO AVI015PRO (Producto, Descripcion) VALUES (@v, 'CLAVO')", producto)
                ' Each product is bought 10 at cost 3 with its product-service key, unit key,
                ' presentation, department and family; the receiving side later reports its
                ' products with complete information.
                Prueba046Catalogos.Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, ClaveUnidad, Presentacion, Departamento, Familia, Cantidad, Costo, Importe) " &
                                            "SELECT MAX(IdCompraE), @v, 'CLAVO', '31161500', 'H87', 1, 1, 1, 10, 3, 30 FROM AVI014COM", producto)
            Next
            Dim mdi = SesionEn(origen)
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ComTransferenciaDeProducto")
            ' All records are listed.
            CType(Prueba046Catalogos.Caja(lista, "rbtnTodo"), RadioButton).PerformClick()
            CType(Prueba046Catalogos.Caja(lista, "btnNuevo"), Button).PerformClick()
            Application.DoEvents()
            ' The transfer screen is found among the open forms after DoEvents; Single fails
            ' unless exactly one is open.
            Dim f = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmTransferencia")
            Entrar(CType(Prueba046Catalogos.Caja(f, "dgvCompras"), DataGridView), 0, 0)
            Dim productos = CType(Prueba046Catalogos.Caja(f, "dgvProductosPE"), DataGridView)
            ' Row 0 gets 4 − 0 × 2 = 4 and row 1 gets 4 − 1 × 2 = 2, each through the quantity
            ' dialog.
            For Each renglon In {0, 1}
                CapturarCantidad(CStr(4 - renglon * 2))
                GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(productos, {New DataGridViewCellEventArgs(productos.Columns("dgvCantidad").Index, renglon)})
            Next
            ' Accepted with no receiving warehouse: refused, the first message.
            CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
            CType(Prueba046Catalogos.Caja(f, "cmbAlmacenDestino"), ComboBox).SelectedValue = destino
            CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("Debe seleccionar el almacen receptor", contestador.Mensajes(0))
            Assert.Contains("Traspaso generado", contestador.Mensajes.Last())
            Dim existencia = Function(almacen As Integer, producto As String) CDec(Prueba046Catalogos.Consulta($"SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = {almacen} AND Producto = @v", producto)(0))
            ' Sender A 10 − 4 = 6 and B 10 − 2 = 8; receiver A 4 and B 2.
            Assert.Equal({6D, 8D, 4D, 2D}, {existencia(origen, marca & "A"), existencia(origen, marca & "B"), existencia(destino, marca & "A"), existencia(destino, marca & "B")})
            CType(Prueba046Catalogos.Caja(lista, "btnBuscar"), Button).PerformClick()
            Dim rejilla = CType(Prueba046Catalogos.Caja(lista, "dgvRegistros"), DataGridView)
            ' The shipment row: type TR, receiver in cell 3, sender in cell 5.
            Assert.Contains(rejilla.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "TR" AndAlso CInt(r.Cells(3).Value) = destino AndAlso CInt(r.Cells(5).Value) = origen)
            mdi.Dispose()

            ' A new session at the receiving branch.
            mdi = SesionEn(destino)
            lista = Prueba046Catalogos.Abrir(mdi, "ComTransferenciaDeProducto")
            CType(Prueba046Catalogos.Caja(lista, "rbtnRecibidos"), RadioButton).PerformClick()
            CType(Prueba046Catalogos.Caja(lista, "btnBuscar"), Button).PerformClick()
            rejilla = CType(Prueba046Catalogos.Caja(lista, "dgvRegistros"), DataGridView)
            ' The entry of type TA for the receiving warehouse; Single requires exactly one.
            Dim entrada = rejilla.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "TA" AndAlso CInt(r.Cells(3).Value) = destino)
            Dim recibe As String = Nothing, envia As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmIngresarTransferencia",
                Sub(i)
                    recibe = Prueba046Catalogos.Caja(i, "tbAlmacenNombre").Text
                    envia = Prueba046Catalogos.Caja(i, "tbNombreProveedor").Text
                    CType(Prueba046Catalogos.Caja(i, "btnValidarInformacion"), Button).PerformClick()
                    Prueba046Catalogos.CuandoAbra("frmFormaDePago",
                        Sub(p)
                            CType(Prueba046Catalogos.Caja(p, "cmbMDP"), ComboBox).SelectedValue = "PUE"
                            CType(Prueba046Catalogos.Caja(p, "cmbFDP"), ComboBox).SelectedValue = "01"
                            ' The entry is also marked as received.
                            CType(Prueba046Catalogos.Caja(p, "chbMarcarIngresado"), CheckBox).Checked = True
                            CType(Prueba046Catalogos.Caja(p, "btnAceptar"), Button).PerformClick()
                            If p.Visible Then p.Close()
                        End Sub)
                    CType(Prueba046Catalogos.Caja(i, "btnAceptar"), Button).PerformClick()
                    If i.Visible Then i.Close()
                End Sub)
            ' The entry's row, column 1, is entered before Ingresar.
            Entrar(rejilla, entrada.Index, 1)
            CType(Prueba046Catalogos.Caja(lista, "btnIngresarTransferencia"), Button).PerformClick()
            Assert.Equal({"DESTINO " & destino, "ORIGEN"}, {recibe, envia})
            ' Four messages: the refusal, Traspaso generado, the validation and the end of the
            ' process.
            Assert.Equal(4, contestador.Mensajes.Count)
            Assert.StartsWith("Productos con información completa", contestador.Mensajes(2))
            Assert.StartsWith("Proceso Terminado", contestador.Mensajes(3))
            ' The entry is stored with method PUE, form 01 and Situacion 'I'.
            Assert.Equal({"PUE", "01", "I"}, Prueba046Catalogos.Consulta("SELECT MetodoDePago, FormaDePago, Situacion FROM AVI014COM WHERE IdCompraE = @v", entrada.Cells(0).Value).Select(Function(v) v.ToString()))
            ' A search that lists nothing: Ingresar opens nothing.
            Prueba046Catalogos.Caja(lista, "tbBuscar").Text = "999999999"
            ' The search for 999999999 empties the list before Ingresar, for which no handler is
            ' registered.
            CType(Prueba046Catalogos.Caja(lista, "btnBuscar"), Button).PerformClick()
            CType(Prueba046Catalogos.Caja(lista, "btnIngresarTransferencia"), Button).PerformClick()
            Assert.Equal(0, rejilla.Rows.Count)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Productos > Reportes > Existencias: a warehouse's products bought, sold, wasted and sent by
    ''' transfer are found by their name (the search button shows whole); the grid and the report
    ''' show what is left of each. A name that matches nothing then empties the grid and says so.
    ''' </summary>
    <Fact>
    Public Sub LasExistenciasPorAlmacenMuestranLoQueQueda()
        Using contestador As New ContestadorDeMensajes
            ' A branch numbered 830000 to 929999, new for the run.
            Dim almacen As Integer = 830000 + CInt(Now.Ticks Mod 100000)
            Dim marca As String = "EA" & almacen
            Sucursal(almacen, "BODEGA")
            ' A bought 10, sold 3; B bought 5, sold none.
            CompraYVenta(marca & "A", almacen, 10, 3)
            CompraYVenta(marca & "B", almacen, 5, 0)
            Prueba046Catalogos.Consulta($"INSERT INTO AVI018MMA (Almacen, Fecha, TipoDeMerma, Descripcion) VALUES ({almacen}, NOW(), 'CD', 'ROTO')")
            ' One piece of B's purchase line is wasted.
            Prueba046Catalogos.Consulta("INSERT INTO AVI018MMAD (IdMermaE, IdCompraE, IdCompraD, Producto, PiezasMerma) SELECT (SELECT MAX(IdMermaE) FROM AVI018MMA), IdCompraE, IdCompraD, Producto, 1 FROM AVI014COMD WHERE Producto = @v", marca & "B")
            Prueba046Catalogos.Consulta($"INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha) VALUES ({almacen}, 1, 'TR', NOW())")
            ' A transfer document TR with a line of −2 of A: what the branch sent out.
            Prueba046Catalogos.Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Cantidad) SELECT MAX(IdCompraE), @v, -2 FROM AVI014COM", marca & "A")
            Dim mdi = Sesion.Iniciar(almacen)
            Dim f = PruebaReportes.AbrirReporte(mdi, "ProRepExistencias", "frmConsultaExistenciasPorAlmacen")
            Dim filtro = Prueba046Catalogos.Caja(f, "UcFiltroGeneral1")
            ' No department, family, brand, size, colour or model: each is erased with its button.
            For Each Catalogo In {"Departamento", "Familia", "Marca", "Talla", "Color", "Modelo"}
                CType(Prueba046Catalogos.Caja(filtro, "btnBorrar" & Catalogo), Button).PerformClick()
            Next
            ' The search button must show whole before it is used.
            Assert.True(PruebaReportes.ALaVista(Prueba046Catalogos.Caja(filtro, "btnBuscar")))
            CType(Prueba046Catalogos.Caja(filtro, "cmbOrden"), ComboBox).SelectedIndex = 0
            CType(Prueba046Catalogos.Caja(filtro, "cmbDireccion"), ComboBox).SelectedIndex = 0
            Prueba046Catalogos.Caja(filtro, "tbBuscar").Text = marca
            CType(Prueba046Catalogos.Caja(filtro, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim filas = CType(Prueba046Catalogos.Caja(f, "dgvAlmacenes"), DataGridView).Rows.Cast(Of DataGridViewRow).ToList()
            Assert.Equal({marca & "A", marca & "B"}, filas.Select(Function(r) CStr(r.Cells(2).Value)))
            ' A 10 − 3 − 2 = 5; B 5 − 1 = 4.
            Assert.Equal({"5", "4"}, filas.Select(Function(r) CDec(r.Cells(15).Value).ToString("0")))
            Dim pestanas = CType(Prueba046Catalogos.Caja(f, "TabControl1"), TabControl)
            pestanas.SelectedTab = CType(Prueba046Catalogos.Caja(f, "tpReporte"), TabPage)
            Application.DoEvents()
            ' The report shows the same two products.
            Assert.Equal(2, PruebaReportes.Mostrado(f, "Productos").Length)
            Assert.Empty(contestador.Mensajes)
            pestanas.SelectedIndex = 0
            ' A name no product has, so the grid empties and one message says so.
            Prueba046Catalogos.Caja(filtro, "tbBuscar").Text = "NINGUNO " & marca
            CType(Prueba046Catalogos.Caja(filtro, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(0, CType(Prueba046Catalogos.Caja(f, "dgvAlmacenes"), DataGridView).Rows.Count)
            Assert.Contains("No se ha encontrado informacion", contestador.Mensajes.Single())
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Compras > Reportes > Existencias por compra: a supplier's purchase of two products in this
    ''' warehouse, one partly sold and the other partly wasted; a date range that ends before it
    ''' begins is refused, then the purchase is listed over its lines with what is left of each, and
    ''' the report gets its lines.
    ''' </summary>
    <Fact>
    Public Sub LasExistenciasPorCompraMuestranLoQueQuedaDeCadaRenglon()
        Using contestador As New ContestadorDeMensajes
            Dim almacen As Integer = 840000 + CInt(Now.Ticks Mod 100000)
            Dim marca As String = "EC" & almacen
            Sucursal(almacen, "BODEGA")
            ' The supplier takes the branch's number, new for the run.
            Prueba046Catalogos.Consulta($"INSERT INTO AVI010PRV (Proveedor, Nombre) VALUES ({almacen}, 'MAYORISTA')")
            Prueba046Catalogos.Consulta($"INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES ({almacen}, {almacen}, NOW())")
            For Each producto In {marca & "A", marca & "B"}
                Prueba046Catalogos.Consulta("INSERT INTO AVI015PRO (Producto, Descripcion) VALUES (@v, 'BROCHA')", producto)
                Prueba046Catalogos.Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) SELECT MAX(IdCompraE), @v, 'BROCHA', 10, 4, 40 FROM AVI014COM", producto)
            Next
            Prueba046Catalogos.Consulta($"INSERT INTO VentasE (FechaDeVenta, Almacen) VALUES (NOW(), {almacen})")
            ' The sale of 3 points at A's purchase line through IdCompraD, so it counts against
            ' that line.
            Prueba046Catalogos.Consulta("INSERT INTO VentasD (IdVentaE, IdCompraD, Producto, Descripcion, Cantidad, Precio, Importe) SELECT (SELECT MAX(IdVentaE) FROM VentasE), IdCompraD, Producto, 'BROCHA', 3, 9, 27 FROM AVI014COMD WHERE Producto = @v", marca & "A")
            Prueba046Catalogos.Consulta($"INSERT INTO AVI018MMA (Almacen, Fecha, TipoDeMerma, Descripcion) VALUES ({almacen}, NOW(), 'CD', 'ROTA')")
            ' One piece of B's line is wasted.
            Prueba046Catalogos.Consulta("INSERT INTO AVI018MMAD (IdMermaE, IdCompraE, IdCompraD, Producto, PiezasMerma) SELECT (SELECT MAX(IdMermaE) FROM AVI018MMA), IdCompraE, IdCompraD, Producto, 1 FROM AVI014COMD WHERE Producto = @v", marca & "B")
            Dim mdi = Sesion.Iniciar(almacen)
            ' The screen looks up the supplier its last search saved (machine-wide): none.
            SaveSetting("AVI7", "CEXC", "PRO", "0")
            Dim f = PruebaReportes.AbrirReporte(mdi, "ComRepExistenciasPorCompra", "frmConsultaExistenciasPorCompra")
            CType(Prueba046Catalogos.Caja(f, "rbtnTodos"), RadioButton).Checked = True
            CType(Prueba046Catalogos.Caja(f, "rbtnLocal"), RadioButton).Checked = True
            Prueba046Catalogos.Caja(f, "tbProveedor").Text = CStr(almacen)
            CType(Prueba046Catalogos.Caja(f, "chbUsarFechas"), CheckBox).Checked = True
            ' From tomorrow to today: the range is refused, the single message.
            CType(Prueba046Catalogos.Caja(f, "dtpFechaDesde"), DateTimePicker).Value = Today.AddDays(1)
            CType(Prueba046Catalogos.Caja(f, "dtpFechaHasta"), DateTimePicker).Value = Today
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("La fecha de inicio debe ser menor", contestador.Mensajes.Single())
            CType(Prueba046Catalogos.Caja(f, "dtpFechaDesde"), DateTimePicker).Value = Today
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim filas = CType(Prueba046Catalogos.Caja(f, "dgvCompras"), DataGridView).Rows.Cast(Of DataGridViewRow).ToList()
            ' Cell 14 is bought: the header's 20, then each line's 10.
            Assert.Equal({"20", "10", "10"}, filas.Select(Function(r) CDec(r.Cells(14).Value).ToString("0")))
            ' Cell 25 is left: A 10 − 3 sold = 7, B 10 − 1 wasted = 9, header 7 + 9 = 16.
            Assert.Equal({"16", "7", "9"}, filas.Select(Function(r) CDec(r.Cells(25).Value).ToString("0")))
            Dim pestanas = CType(Prueba046Catalogos.Caja(f, "TabControl1"), TabControl)
            pestanas.SelectedTab = CType(Prueba046Catalogos.Caja(f, "tpReporte"), TabPage)
            Application.DoEvents()
            ' The report's lines grid inside the viewer holds the two lines.
            Assert.Equal(2, CType(Prueba046Catalogos.Caja(Prueba046Catalogos.Caja(f, "CrystalReportViewer1"), "dgvCompras"), DataGridView).Rows.Count)
            Assert.Single(contestador.Mensajes)
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Compras > Reportes > Existencias por venta, and its twin under Ventas > Reportes: today's sales of
    ''' two products in this warehouse are listed over their lines, each with the product's stock left in
    ''' the warehouse; the report gets them.
    ''' </summary>
    <Theory>
    <InlineData("ComRepExistenciasPorVenta")>
    <InlineData("VenRepExistenciasPorVenta")>
    Public Sub LasExistenciasPorVentaMuestranLoQueQuedaDeCadaProducto(opcion As String)
        Using contestador As New ContestadorDeMensajes
            ' A branch numbered 860000 to 959999, new for the run.
            Dim almacen As Integer = 860000 + CInt(Now.Ticks Mod 100000)
            Dim marca As String = "EV" & almacen
            Sucursal(almacen, "BODEGA")
            ' A 10 − 3 = 7; B 5 − 1 = 4.
            CompraYVenta(marca & "A", almacen, 10, 3)
            CompraYVenta(marca & "B", almacen, 5, 1)
            Dim mdi = Sesion.Iniciar(almacen)
            ' Both menu options open the same form, frmConsultaExistenciasPorVenta.
            Dim f = PruebaReportes.AbrirReporte(mdi, opcion, "frmConsultaExistenciasPorVenta")
            CType(Prueba046Catalogos.Caja(f, "rbtnTodos"), RadioButton).Checked = True
            CType(Prueba046Catalogos.Caja(f, "rbtnLocal"), RadioButton).Checked = True
            CType(Prueba046Catalogos.Caja(f, "dtpFechaVenta"), DateTimePicker).Value = Now
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            ' Rows with a product code in cell 3 are sale lines; the others are left out.
            Dim lineas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(3).Value) <> "").ToList()
            Assert.Equal({marca & "A", marca & "B"}, lineas.Select(Function(r) CStr(r.Cells(3).Value)))
            ' Cell 25 is the product's stock left in the warehouse: 7 and 4.
            Assert.Equal({"7", "4"}, lineas.Select(Function(r) CDec(r.Cells(25).Value).ToString("0")))
            Dim pestanas = CType(Prueba046Catalogos.Caja(f, "TabControl1"), TabControl)
            pestanas.SelectedTab = CType(Prueba046Catalogos.Caja(f, "tpReporte"), TabPage)
            Application.DoEvents()
            ' The report's grid inside the viewer holds the two sale lines.
            Assert.Equal(2, CType(Prueba046Catalogos.Caja(Prueba046Catalogos.Caja(f, "CrystalReportViewer1"), "dgvVentas"), DataGridView).Rows.Count)
            Assert.Empty(contestador.Mensajes)
            f.Close()
            mdi.Dispose()
        End Using
    End Sub
End Class
