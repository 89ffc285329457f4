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

    ''' <summary>A product bought (ten pieces at 2.00, a presentation whose quantity the till asks) with its price in every list.</summary>
    Friend Shared Sub NuevoProducto(producto As String, precio As Decimal)
        Consulta("INSERT INTO AVI015PRO (Producto, Descripcion) VALUES (@v, CONCAT('PRODUCTO ', @v))", producto)
        Consulta("INSERT INTO AVI009PRE (Descripcion, `Permitir cambiar cantidad de producto`, Usuario) VALUES ('PIEZA', 1, 'CAJERO1')")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, Fecha) VALUES (1, 1, NOW())")
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, ClaveUnidad, Presentacion, Cantidad, Costo, Importe) " &
                 "SELECT MAX(IdCompraE), @v, CONCAT('PRODUCTO ', @v), '31161500', 'H87', (SELECT MAX(Presentacion) FROM AVI009PRE), 10, 2, 20 FROM AVI014COM", producto)
        Consulta($"INSERT INTO AVI015PLP (Producto, Lista, Precio) SELECT @v, Lista, {precio} FROM AVI014PLP", producto)
    End Sub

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
    ''' A sale of two products captured by code, each with its quantity and the price chosen in the
    ''' till's list: the till totals them, the sale is written with its two lines (quantity and
    ''' price) and each product's stock goes down by what is sold.
    ''' </summary>
    <Fact>
    Public Sub DosProductosCapturadosQuedanEnLaVentaYBajanLaExistencia()
        Dim a As String = "VA" & (Now.Ticks Mod 100000000)
        Dim b As String = "VB" & (Now.Ticks Mod 100000000)
        NuevoProducto(a, 15D)
        NuevoProducto(b, 40D)
        ' The day's exchange rate, which the till lists.
        Consulta("INSERT IGNORE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) VALUES ('USD', CURDATE(), 17.5, 18, 17.75)")
        Using contestador As New ContestadorDeMensajes
            contestador.Respuesta = DialogResult.Yes
            Dim mdi = MenuPrincipal()
            Dim Globales = mdi.GetType().Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales")
            Globales.GetField("gMonedaNacional").SetValue(Nothing, "MXN")
            ' The till starts each sale with the configured generic customer.
            Dim generico As Integer = CInt(Now.Ticks Mod 90000) + 10000
            Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, RFC, ClaveRegimenFiscal, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v, 'PUBLICO EN GENERAL', 'XAXX010101000', '616', 'MEX', 'JAL', '039', 'CAJERO1', NOW())", generico)
            Globales.GetField("ClienteGenerico").SetValue(Nothing, generico)
            ' The session's general data and catalogues, as the start-up leaves them (mdlArchivosXML).
            Globales.GetField("dsDGyCP").SetValue(Nothing, New clsALVIVIO.clsMantGenerales().DSDatosGeneralesYCombosDeProductos(
                If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS")), "SERVIDOR\INSTANCIA,1433"))
            Try
                Dim f = AbrirCaja(mdi, NuevaCaja())
                Dim uc = Caja(f, "UcCaja1")
                Dim captura = Caja(uc, "tbCaptura")
                Dim precio = Caja(uc, "cboPrecio")
                Teclear(captura, a)
                Teclear(captura, "2")
                Teclear(precio, Nothing)
                Teclear(captura, b)
                Teclear(captura, "3")
                Teclear(precio, Nothing)
                Assert.Equal("150.00", Caja(uc, "tbTotal").Text)
                Assert.Equal(2, CType(Caja(uc, "dgvCaja"), DataGridView).Rows.Count)

                ' The lines are written in the background (clsRegistrarProductoSP).
                Dim IdVentaE = CInt(Caja(uc, "tbIdVentaE").Text)
                Dim limite = Now.AddSeconds(20)
                While Now < limite AndAlso CInt(Consulta("SELECT COUNT(*) FROM VentasD WHERE IdVentaE = @v AND Cantidad > 0", IdVentaE)(0)) < 2
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                Assert.Equal({CObj(2D), CObj(15D)}, Consulta($"SELECT Cantidad, Precio FROM VentasD WHERE IdVentaE = {IdVentaE} AND Producto = @v", a).Select(Function(x) CObj(CDec(x))).ToArray())
                Assert.Equal({CObj(3D), CObj(40D)}, Consulta($"SELECT Cantidad, Precio FROM VentasD WHERE IdVentaE = {IdVentaE} AND Producto = @v", b).Select(Function(x) CObj(CDec(x))).ToArray())
                Assert.Equal(8D, Existencia(a))
                Assert.Equal(7D, Existencia(b))
            Finally
                For Each ventana In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmCaja").ToList()
                    ventana.Dispose()
                Next
                mdi.Close()
                mdi.Dispose()
            End Try
        End Using
    End Sub
End Class
