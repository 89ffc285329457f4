Imports Xunit

''' <summary>
''' Compras > Sub división de producto (104's ucSDProductos in 046's frmSDProductos): a purchased
''' line not yet processed is split, in ucSubDividirProducto, into products captured in 004's
''' editor (frmCapturarProducto), whose costs must add up to the line's cost.
''' </summary>
Public Class Prueba104SubdivisionDeProducto
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    Private Shared Function Existencia(almacen As Integer, producto As String) As Decimal
        Dim fila = Consulta("SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = @v0 AND Producto = @v1", almacen, producto)
        Return If(fila Is Nothing, 0D, CDec(fila(0)))
    End Function

    ''' <summary>
    ''' A line of 10 sacks costing 500 is listed among the supplier's unprocessed lines and split:
    ''' Agrega opens the product editor with the national currency of the warehouse chosen at login;
    ''' with only 6 kilos captured the costs do not add up and it is refused; with 4 more it is
    ''' saved: the sack leaves stock, the two products enter it, the line is marked processed and
    ''' no longer listed as unprocessed.
    ''' </summary>
    <Fact>
    Public Sub UnaPartidaSeSubdivideEnDosProductos()
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (958, 'PROVEEDOR SUBDIVISION')")
        Dim almacen As Integer = 850000 + CInt(Now.Ticks Mod 100000)
        PruebaExistencias.Sucursal(almacen, "SUCURSAL GRANOS")
        Consulta("INSERT INTO AVI013MAR (Descripcion) SELECT 'SIN MARCA' FROM DUAL WHERE NOT EXISTS (SELECT * FROM AVI013MAR)")
        Consulta("REPLACE INTO AVI007DEP (Departamento, Descripcion, Usuario) VALUES (958, 'GRANOS', 'CAJERO1')")
        Consulta("REPLACE INTO AVI008FAM (Familia, Departamento, Descripcion, Usuario) VALUES (958, 958, 'FRIJOL', 'CAJERO1')")
        Consulta("INSERT INTO AVI009PRE (Descripcion, Usuario) SELECT 'PIEZA', 'CAJERO1' FROM DUAL WHERE NOT EXISTS (SELECT * FROM AVI009PRE)")
        Consulta("INSERT INTO AVI014PLP (Lista, Descripcion, `Mostrar como opcion de precio`) VALUES (1, 'LISTA 1', 1) ON DUPLICATE KEY UPDATE `Mostrar como opcion de precio` = 1")
        Dim bulto = "S" & (Now.Ticks Mod 100000000L)
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, Remision) VALUES (@v0, 958, 'R', NOW(), 'R-104')", almacen)
        Dim compra = Consulta("SELECT MAX(IdCompraE) FROM AVI014COM")(0)
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, Contenido, ClaveUnidad, Almacen, Cantidad, Costo) " &
                 "VALUES (@v0, @v1, 'FRIJOL BULTO', '50221200', 1, 'H87', @v2, 10, 50)", compra, bulto, almacen)
        Consulta("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES (@v0, 'FRIJOL BULTO')", bulto)
        Dim renglon = Consulta("SELECT MAX(IdCompraD) FROM AVI014COMD WHERE IdCompraE = @v0", compra)(0)
        Dim kiloA = "A" & (Now.Ticks Mod 100000000L)
        Dim kiloB = "B" & (Now.Ticks Mod 100000000L)
        Call New clsAVI7NL.clsSQLite().CreaBaseDeDatosSqlLite()
        ' The filters the screen keeps from the last search: none.
        SaveSetting("AVI7", "SDP", "PRV", "")
        SaveSetting("AVI7", "SDP", "UF", "0")
        For Each clave In {"FC", "FS", "TD", "PR"}
            SaveSetting("AVI7", "SDP", clave, "False")
        Next
        SaveSetting("AVI7", "SDP", "NP", "True")

        Dim errores As New List(Of String)
        Dim monedas As New List(Of String)
        Dim listados As Integer
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar(almacen)
            ' The department, family and price list just recorded reach the editor's combos.
            CType(mdi.GetType().GetProperty("HerrActualizarXMLs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComSubDivisionDeProducto")
            Sesion.Escribir(Caja(f, "tbProveedor"), "958")
            Sesion.Salir(Caja(f, "tbProveedor"))
            CType(Caja(f, "btnBuscar"), Button).PerformClick()
            Dim lista = CType(Caja(f, "dgvRegistros"), DataGridView)
            Dim fila = lista.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(6).Value) = bulto)
            lista.CurrentCell = fila.Cells(6)
            CType(Caja(f, "btnProcesar"), Button).PerformClick()
            Dim editor = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmSubDividirProducto")
            Assert.Equal("10.00", Caja(editor, "tbCantidad").Text)
            For Each linea In {New Object() {kiloA, 6D, "FRIJOL KILO NEGRO"}, New Object() {kiloB, 4D, "FRIJOL KILO BAYO"}}
                Prueba046Catalogos.CuandoAbra("frmCapturarProducto",
                    Sub(p)
                        Try
                            monedas.Add(Caja(p, "tbMonedaDescripcion").Text)
                            Sesion.Escribir(Caja(p, "tbProducto"), CStr(linea(0)))
                            Sesion.Salir(Caja(p, "tbProducto"))
                            Sesion.Escribir(Caja(p, "tbDescripcion"), CStr(linea(2)))
                            ' The SAT key and its name as given, not typed: leaving the key looks its name up in the SAT catalogue.
                            Caja(p, "tbClaveSAT").Text = "50221200"
                            Caja(p, "tbDescripcionSAT").Text = "LEGUMBRES"
                            CType(Caja(p, "cmbPresentacion"), ComboBox).SelectedIndex = 0
                            CType(Caja(p, "cmbDepartamento"), ComboBox).SelectedValue = 958
                            CType(Caja(p, "cmbFamilia"), ComboBox).SelectedIndex = 0
                            ' The cost is the line's, prorated by the quantity typed.
                            Sesion.Escribir(Caja(p, "tbCantidad"), CStr(linea(1)))
                            Dim listas = CType(Caja(p, "dgvListasDePrecios"), DataGridView)
                            CType(Caja(p, "tabProductos"), TabControl).SelectedTab = CType(Caja(p, "tpPrecios"), TabPage)
                            Application.DoEvents()
                            listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = 80D
                            CType(Caja(p, "dgvImpTra"), DataGridView)(2, 0).Value = True
                            p.ActiveControl = Caja(p, "btnAceptar")
                            CType(Caja(p, "btnAceptar"), Button).PerformClick()
                        Catch ex As Exception
                            errores.Add(ex.ToString())
                        End Try
                        If p.Visible Then p.Close()
                    End Sub)
                CType(Caja(editor, "btnAgregarProducto"), Button).PerformClick()
                contestador.Mensajes.RemoveAll(Function(m) m.StartsWith("Ya existe un producto registrado"))
                CType(Caja(editor, "btnAceptar"), Button).PerformClick()
            Next
            Assert.Empty(errores)
            Assert.Equal({"PESO MEXICANO", "PESO MEXICANO"}, monedas)
            Assert.Equal(2, contestador.Mensajes.Count)
            Assert.StartsWith("La suma del valor de los productos relacionados", contestador.Mensajes(0))
            Assert.StartsWith("Subdivision generada.", contestador.Mensajes(1))
            Assert.False(editor.Visible)
            CType(Caja(f, "btnBuscar"), Button).PerformClick()
            listados = lista.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(6).Value) = bulto)
            mdi.Dispose()
        End Using
        Assert.Equal(0, listados)
        Assert.Equal(0D, Existencia(almacen, bulto))
        Assert.Equal(6D, Existencia(almacen, kiloA))
        Assert.Equal(4D, Existencia(almacen, kiloB))
        Assert.Equal(50D, CDec(Consulta("SELECT Costo FROM AVI014COMD WHERE Producto = @v0", kiloA)(0)))
        Assert.True(CBool(Consulta("SELECT Procesado FROM AVI014COMD WHERE IdCompraD = @v0", renglon)(0)))
    End Sub

    ''' <summary>
    ''' The date filter was last saved on, with its dates written as another regional setting
    ''' writes them (month first): they don't read as dates here, so the screen opens with the
    ''' filter on and its pickers on today, as they start.
    ''' </summary>
    <Fact>
    Public Sub FechasGuardadasQueNoSeLeenDejanLasDeHoy()
        SaveSetting("AVI7", "SDP", "UF", "1")
        SaveSetting("AVI7", "SDP", "FD", "12/31/2025 10:00:00 PM")
        SaveSetting("AVI7", "SDP", "FH", "12/31/2025 10:00:00 PM")
        Using New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComSubDivisionDeProducto")
            Assert.True(CType(Caja(f, "chbPorFecha"), CheckBox).Checked)
            Assert.Equal(Today, CType(Caja(f, "dtpFechaDesde"), DateTimePicker).Value.Date)
            Assert.Equal(Today, CType(Caja(f, "dtpFechaHasta"), DateTimePicker).Value.Date)
            mdi.Dispose()
        End Using
    End Sub
End Class
