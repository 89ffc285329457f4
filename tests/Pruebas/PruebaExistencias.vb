Imports Xunit

''' <summary>
''' Stock, waste and physical inventory (issue 15) on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class PruebaExistencias

    ''' <summary>A product bought in a branch (a purchase of its own) and sold there, in the sales tables.</summary>
    Friend Shared Sub CompraYVenta(producto As String, almacen As Integer, comprado As Decimal, vendido As Decimal)
        Prueba046Catalogos.Consulta("INSERT IGNORE INTO AVI015PRO (Producto, Descripcion) VALUES (@v, CONCAT('TORNILLO ', @v))", producto)
        Prueba046Catalogos.Consulta($"INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES ({almacen}, 1, NOW())")
        Prueba046Catalogos.Consulta($"INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) SELECT MAX(IdCompraE), @v, 'TORNILLO', {comprado}, 2, {comprado * 2} FROM AVI014COM", producto)
        Prueba046Catalogos.Consulta($"INSERT INTO VentasE (FechaDeVenta, Almacen) VALUES (NOW(), {almacen})")
        Prueba046Catalogos.Consulta($"INSERT INTO VentasD (IdVentaE, Producto, Descripcion, Cantidad, Precio, Importe) SELECT MAX(IdVentaE), @v, 'TORNILLO', {vendido}, 5, {vendido * 5} FROM VentasE", producto)
    End Sub

    ''' <summary>
    ''' The quick stock lookup, opened as 089's order screens open it (ClicEnBtnF4): the text typed
    ''' finds the branch's products with what was bought less what was sold; one sold out is in red.
    ''' </summary>
    <Fact>
    Public Sub LaConsultaRapidaMuestraLoCompradoMenosLoVendido()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = "EX" & (Now.Ticks Mod 100000000)
            CompraYVenta(marca & "A", 1, 10, 3)
            CompraYVenta(marca & "B", 1, 2, 2)
            CompraYVenta(marca & "A", 2, 50, 0)
            Dim almacenes As New DataTable("Almacenes")
            almacenes.Columns.Add("Almacen", GetType(Integer))
            almacenes.Columns.Add("Nombre")
            almacenes.Rows.Add(1, "MATRIZ")
            almacenes.Rows.Add(2, "SUCURSAL")
            Dim datos As New DataSet
            datos.Tables.Add(almacenes)
            Dim f As New melbeTra.frmConsultarExistencias
            With f.UcConsExistencias1
                .BaseDeDatos = Prueba046Catalogos.Consulta("SELECT DATABASE()")(0)
                .Servidor = "SERVIDOR\INSTANCIA,1433"
                .Almacen = 1
                .DGyCP = datos
                .NombreDeUsuario = "CAJERO1"
                .InicializarControl()
            End With
            f.Show()
            Application.DoEvents()
            Prueba046Catalogos.Caja(f, "tbCadena").Text = "TORNILLO " & marca
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim filas = CType(Prueba046Catalogos.Caja(f, "dgvProductos"), DataGridView).Rows.Cast(Of DataGridViewRow).ToList()
            Assert.Equal({marca & "A", marca & "B"}, filas.Select(Function(r) CStr(r.Cells(1).Value)))
            Assert.Equal({7D, 0D}, filas.Select(Function(r) CDec(r.Cells(3).Value)))
            Assert.Equal({Color.Empty, Color.Red}, filas.Select(Function(r) r.DefaultCellStyle.BackColor))
            Assert.Empty(contestador.Mensajes)
            f.Dispose()
        End Using
    End Sub
End Class
