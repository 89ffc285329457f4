Imports Xunit

''' <summary>
''' Productos > Productos > Catálogo (004's ucProductos, its editor ucProducto in frmProducto and
''' 095's price capture in frmListasDePrecios) on the MariaDB of BaseDeDatos/iniciar.sh. A product
''' enters the store through a purchase line; the catalogue finds it, changes and prices it.
''' </summary>
Public Class Prueba004Productos
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>Waits, pumping messages, until the condition holds (the writers run in the background).</summary>
    Private Shared Sub Esperar(condicion As Func(Of Boolean))
        Dim limite = Now.AddSeconds(20)
        While Not condicion() AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>A purchase of the store's warehouse with one line of a new product; its code.</summary>
    Friend Shared Function ProductoComprado(descripcion As String) As String
        Dim producto As String = CStr(Now.Ticks Mod 100000000000L)
        ' The warehouse with the place (nave, zona, anaquel) where the line is stored.
        Consulta("INSERT IGNORE INTO AVI002ALM (Almacen, Nombre) VALUES (1, 'MATRIZ')")
        Consulta("INSERT IGNORE INTO AVI002NAV (Almacen, IdNave, Descripcion) VALUES (1, 1, 'NAVE 1')")
        Consulta("INSERT IGNORE INTO AVI002ZNA (Almacen, IdNave, IdZona, Descripcion) VALUES (1, 1, 1, 'ZONA 1')")
        Consulta("INSERT IGNORE INTO AVI002ANA (Almacen, IdNave, IdZona, IdAnaquel, Descripcion) VALUES (1, 1, 1, 1, 'ANAQUEL 1')")
        ' The line's presentation, department and family.
        Consulta("INSERT INTO AVI009PRE (Descripcion, Usuario) VALUES ('CAJA', 'CAJERO1')")
        Consulta("INSERT INTO AVI007DEP (Descripcion, Usuario) VALUES ('FERRETERIA', 'CAJERO1')")
        Consulta("INSERT INTO AVI008FAM (Departamento, Descripcion, Usuario) SELECT MAX(Departamento), 'TORNILLERIA', 'CAJERO1' FROM AVI007DEP")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha) VALUES (1, 1, 'F', NOW())")
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, Presentacion, Contenido, ClaveUnidad, Departamento, Familia, Almacen, Nave, Zona, Anaquel, Cantidad, Costo) " &
                 "SELECT (SELECT MAX(IdCompraE) FROM AVI014COM), @v0, @v1, '31161500', (SELECT MAX(Presentacion) FROM AVI009PRE), 1, 'H87', f.Departamento, f.Familia, 1, 1, 1, 1, 5, 80 " &
                 "FROM AVI008FAM f ORDER BY f.Familia DESC LIMIT 1", producto, descripcion)
        Return producto
    End Function

    Private Shared Function Catalogo() As Form
        ' The local store the start-up creates, where the editor keeps the products' descriptions.
        Call New clsAVI7NL.clsSQLite().CreaBaseDeDatosSqlLite()
        Dim datos = New clsALVIVIO.clsMantGenerales().DSDatosGeneralesYCombosDeProductos("AVI7PRUEBAS", "SERVIDOR")
        GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("dsDGyCP").SetValue(Nothing, datos)
        Return Prueba046Catalogos.Abrir(Prueba046Catalogos.MenuPrincipal(), "ProProCatalogo")
    End Function

    Private Shared Function Buscar(f As Form, texto As String) As DataGridView
        Caja(f, "tbBuscar").Text = texto
        CType(Caja(f, "btnBuscar"), Button).PerformClick()
        Application.DoEvents()
        Return CType(Caja(f, "dgvRegistros"), DataGridView)
    End Function

    ''' <summary>
    ''' The catalogue finds the bought product by its code; Modificar opens it in the editor, where
    ''' the new description and the price typed for list 1 (095's capture) are saved on its purchase
    ''' line, product and price list; the catalogue then finds it by part of its new description.
    ''' </summary>
    <Fact>
    Public Sub UnProductoCompradoSeModificaSePreciaYSeEncuentra()
        Using contestador As New ContestadorDeMensajes
            Dim nueva As String = "TORNILLO " & Now.Ticks
            Dim producto = ProductoComprado("TORNILO")
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Assert.Equal(1, rejilla.Rows.Count)
            Assert.Equal("TORNILO", CStr(rejilla(1, 0).Value))

            Dim leido As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    leido = Caja(editor, "tbProducto").Text
                    Caja(editor, "tbDescripcion").Text = nueva
                    ' The price of list 1 and the transferred tax of the first rate, in the price capture.
                    Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                    listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = 120D
                    CType(Caja(editor, "dgvImpTra"), DataGridView)(2, 0).Value = True
                    CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                    If editor.Visible Then editor.Close()
                End Sub)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Assert.Equal(producto, leido)
            Assert.Empty(contestador.Mensajes)
            Esperar(Function() Consulta("SELECT Precio FROM AVI015PLP WHERE Producto = @v0 AND Lista = 1", producto) IsNot Nothing)
            Assert.Equal(nueva, CStr(Consulta("SELECT Descripcion FROM AVI014COMD WHERE Producto = @v0", producto)(0)))
            Assert.Equal(nueva, CStr(Consulta("SELECT Descripcion FROM AVI015PRO WHERE Producto = @v0", producto)(0)))
            Assert.Equal(120D, CDec(Consulta("SELECT Precio FROM AVI015PLP WHERE Producto = @v0 AND Lista = 1", producto)(0)))

            rejilla = Buscar(f, nueva.Substring(3))
            Assert.Equal(producto, CStr(rejilla(0, 0).Value))
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub
End Class
