Imports System.Reflection
Imports Xunit
Imports MySqlConnector

''' <summary>
''' The report screens, opened from their menu items of the main window (behind the licence gate, as
''' in Prueba046Catalogos): the test writes a branch and its sales of 2031, picks the filters, clicks
''' the filter's search button, and reads what the Crystal Reports stand-in's viewer was handed: the
''' report's rows, the branch header and the period caption.
''' </summary>
Public Class PruebaReportes
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    ''' <summary>Runs SQL on the store database straight on MariaDB (statements separated by ;): its first value.</summary>
    Friend Shared Function Ejecutar(sql As String) As Object
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        Using cn As New MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Branch 1 with its header data (its report files unprefixed, as shipped), and the sales of
    ''' 2031 (the year only these tests use): each sale is (date, customer, payment form, lines
    ''' "product:quantity:price[:cost]").
    ''' </summary>
    Friend Shared Sub EscribirVentas(ParamArray ventas As String())
        Ejecutar("DELETE d FROM VentasD d JOIN VentasE e ON e.IdVentaE = d.IdVentaE WHERE YEAR(e.FechaDeVenta) = 2031;" &
                 "DELETE FROM VentasE WHERE YEAR(FechaDeVenta) = 2031;" &
                 "INSERT INTO AVI002ALM (Almacen, Nombre, RFC, ClaveRegimenFiscal, MonedaNacional, Prefijo) VALUES (1, 'SUCURSAL MATRIZ', 'XAXX010101000', 601, 'MXN', '') " &
                 "ON DUPLICATE KEY UPDATE Nombre = VALUES(Nombre), RFC = VALUES(RFC), ClaveRegimenFiscal = COALESCE(ClaveRegimenFiscal, 601), MonedaNacional = COALESCE(MonedaNacional, 'MXN'), Prefijo = '';" &
                 "REPLACE INTO AVI023CLI (Cliente, Nombre) VALUES (901, 'CLIENTE REPORTE UNO'), (902, 'CLIENTE REPORTE DOS');" &
                 "REPLACE INTO AVI015PRO (Producto, Descripcion, Departamento) VALUES ('R1', 'TORNILLO', 901), ('R2', 'TUERCA', 901), ('R3', 'PINTURA', 902);" &
                 "REPLACE INTO AVI007DEP (Departamento, Descripcion) VALUES (901, 'FERRETERIA'), (902, 'PINTURAS');" &
                 "REPLACE INTO AVI008FAM (Familia, Departamento, Descripcion) VALUES (9011, 901, 'FIJACION'), (9012, 901, 'HERRAMIENTA')")
        For Each venta In ventas
            Dim partes = venta.Split("|"c)
            Ejecutar($"INSERT INTO VentasE (FechaDeVenta, Almacen, Cliente, FormaDePago) VALUES ('{partes(0)}', 1, {partes(1)}, {partes(2)});")
            For Each renglon In partes(3).Split(","c)
                Dim r = renglon.Split(":"c)
                Ejecutar($"INSERT INTO VentasD (IdVentaE, Producto, Descripcion, Cantidad, Precio, Importe, Costo) SELECT MAX(IdVentaE), '{r(0)}', (SELECT Descripcion FROM AVI015PRO WHERE Producto = '{r(0)}'), {r(1)}, {r(2)}, {r(1)} * {r(2)}, {If(r.Length > 3, r(3), "NULL")} FROM VentasE")
            Next
        Next
    End Sub

    ''' <summary>Clicks a menu item and returns the report window it shows (not an MDI child).</summary>
    Friend Shared Function AbrirReporte(mdi As Form, opcion As String, forma As String) As Form
        Dim item = CType(mdi.GetType().GetProperty(opcion, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
        item.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = forma AndAlso f.Visible)
    End Function

    Friend Shared Function Caja(Of T As Control)(f As Control, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>What the viewer shows in its tab pestana: one text per row, its cells joined by "|".</summary>
    Friend Shared Function Mostrado(f As Form, pestana As String) As String()
        Dim rejilla = f.Controls.Find("dgv" & pestana, True).Cast(Of DataGridView).SingleOrDefault()
        If rejilla Is Nothing Then Return {}
        Return rejilla.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(
                Function(c) If(TypeOf c.Value Is Decimal, CDec(c.Value).ToString("0.##", Globalization.CultureInfo.InvariantCulture),
                               If(TypeOf c.Value Is Date, CDate(c.Value).ToString("yyyy-MM-dd"), If(IsDBNull(c.Value) OrElse c.Value Is Nothing, "", c.Value.ToString())))))).ToArray()
    End Function

    Private Sub Buscar(f As Form)
        Caja(Of Button)(f, "btnBuscar").PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Whether the user reaches the control: its first ancho pixels (all of it when ancho is 0)
    ''' lie within the client area of each of its containers.
    ''' </summary>
    Friend Shared Function ALaVista(c As Control, Optional ancho As Integer = 0) As Boolean
        Dim area = c.RectangleToScreen(New Rectangle(0, 0, If(ancho > 0, ancho, c.Width), c.Height))
        Dim contenedor = c.Parent
        Do While contenedor IsNot Nothing
            If Not contenedor.RectangleToScreen(contenedor.ClientRectangle).Contains(area) Then Return False
            contenedor = contenedor.Parent
        Loop
        Return True
    End Function

    ''' <summary>
    ''' 025's period filter as the user meets it: the order direction and the period lists start within
    ''' their panels (the period not under the year box), the search button shows whole, and the
    ''' viewer's tabs lie below the filter.
    ''' </summary>
    Private Shared Sub FiltroDePeriodosALaVista(f As Form)
        Assert.True(ALaVista(Caja(Of ComboBox)(f, "cmbDireccion"), 60))
        Assert.True(ALaVista(Caja(Of ComboBox)(f, "cmbPeriodo"), 60))
        Assert.True(Caja(Of ComboBox)(f, "cmbPeriodo").Left + 60 < Caja(Of Label)(f, "lblAño").Left)
        Assert.True(ALaVista(Caja(Of Button)(f, "btnBuscar")))
        Dim filtro = Caja(Of Control)(f, "UcFiltroPeriodos1")
        Assert.True(Caja(Of Control)(f, "tcDatos").RectangleToScreen(New Rectangle(0, 0, 1, 1)).Top >= filtro.RectangleToScreen(filtro.ClientRectangle).Bottom)
    End Sub

    ''' <summary>
    ''' Almacenes > Reportes > Generales > Flujo de efectivo: the second bimester of 2031, concentrated,
    ''' gives the branch's income by payment form (sales of March and April, not of July), with the
    ''' branch header and the bimester's name as the caption, in the order picked (by amount, the
    ''' smallest or the largest first). The filter shows whole and the viewer lies below it.
    ''' </summary>
    <Fact>
    Public Sub FlujoDeEfectivoDelBimestre()
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10,R2:1:5", "2031-04-20 12:00|902|1|R3:1:10",
                       "2031-04-21 12:00|902|4|R3:3:100", "2031-07-01 09:00|901|1|R1:9:10")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Dim f = AbrirReporte(mdi, "AlmRepGenFlujoDeEfectivo", "frmRptFlujoEfectivo")
            FiltroDePeriodosALaVista(f)
            Caja(Of RadioButton)(f, "rbtnPeriodos").Checked = True
            Caja(Of ComboBox)(f, "cmbTipoPeriodo").Text = "Bimestral"
            Caja(Of ComboBox)(f, "cmbPeriodo").SelectedIndex = 1
            Caja(Of NumericUpDown)(f, "nudAño").Value = 2031
            Caja(Of RadioButton)(f, "rbtnConcentrado").Checked = True
            Caja(Of ComboBox)(f, "cmbOrden").Text = "Importe"
            Caja(Of ComboBox)(f, "cmbDireccion").Text = "Ascendente"
            Buscar(f)
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"INGRESOS||Efectivo|2|35", "INGRESOS||Tarjeta de crédito|1|300"}, Mostrado(f, "IYE"))
            Assert.StartsWith("1|SUCURSAL MATRIZ|XAXX010101000|", Mostrado(f, "rptEncabezadoGV.rpt: Encabezado").Single())
            Assert.Equal({"DescripcionPeriodo|Marzo_Abril"}, Mostrado(f, "Parametros"))
            Caja(Of ComboBox)(f, "cmbDireccion").Text = "Descendente"
            Buscar(f)
            Assert.Equal({"INGRESOS||Tarjeta de crédito|1|300", "INGRESOS||Efectivo|2|35"}, Mostrado(f, "IYE"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Reportes > General de ventas: the search button lies inside the window, and a date
    ''' range with a department (its family, brand and the rest erased) gives that department's
    ''' products sold in the range, by amount, the largest first.
    ''' </summary>
    <Fact>
    Public Sub GeneralDeVentasDeUnDepartamento()
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10,R2:1:50", "2031-03-20 12:00|902|1|R1:1:10,R3:1:10",
                       "2031-05-01 12:00|902|1|R2:9:50")
        ' The departments, which the start-up loads into the general data set.
        Ejecutar("REPLACE INTO AVI007DEP (Departamento, Descripcion) VALUES (901, 'FERRETERIA'), (902, 'PINTURAS')")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = AbrirReporte(mdi, "VenRepGeneralDeVentas", "frmRptGeneralDeVentas")
            Dim boton = Caja(Of Button)(f, "btnBuscar")
            Assert.True(f.ClientRectangle.Contains(f.PointToClient(boton.PointToScreen(New Point(boton.Width, boton.Height)))))
            Assert.True(Caja(Of RadioButton)(f, "rbtnFechas").Enabled)
            Caja(Of RadioButton)(f, "rbtnFechas").Checked = True
            Caja(Of DateTimePicker)(f, "dtpFechaInicia").Value = New Date(2031, 3, 1)
            Caja(Of DateTimePicker)(f, "dtpFechaTermina").Value = New Date(2031, 3, 31)
            Caja(Of ComboBox)(f, "cmbDepartamento").SelectedValue = 901
            ' No family, brand, size, colour or model: each is erased with its button.
            For Each filtro In {"Familia", "Marca", "Talla", "Color", "Modelo"}
                Caja(Of Button)(f, "btnBorrar" & filtro).PerformClick()
            Next
            Caja(Of ComboBox)(f, "cmbOrden").Text = "Importe"
            Caja(Of ComboBox)(f, "cmbDireccion").Text = "Descendente"
            Buscar(f)
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"R2|TUERCA|1|50", "R1|TORNILLO|3|30"}, Mostrado(f, "Ventas"))
            Assert.Equal({"DescripcionPeriodo|2031-03-01 al 2031-03-31"}, Mostrado(f, "Parametros"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Reportes > Productos vendidos: one customer's lines sold in the year 2031 (not the
    ''' other customer's).
    ''' </summary>
    <Fact>
    Public Sub ProductosVendidosAUnCliente()
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10,R2:1:50", "2031-03-20 12:00|902|1|R3:1:10",
                       "2031-11-02 12:00|901|4|R3:4:100")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = AbrirReporte(mdi, "VenRepProductosVendidos", "frmReporteVXCLI")
            Caja(Of ComboBox)(f, "cmbCliente").SelectedValue = 901
            Caja(Of RadioButton)(f, "rbtnPeriodos").Checked = True
            Caja(Of ComboBox)(f, "cmbTipoPeriodo").Text = "Anual"
            Caja(Of NumericUpDown)(f, "nudAño").Value = 2031
            Buscar(f)
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"TORNILLO|2|20", "TUERCA|1|50", "PINTURA|4|400"},
                         Mostrado(f, "Ventas").Select(Function(r) String.Join("|", r.Split("|"c).Skip(7).Take(2).Concat(r.Split("|"c).Skip(10)))).ToArray())
            Assert.Equal({"DescripcionPeriodo|ANUAL"}, Mostrado(f, "Parametros"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>The points of a chart's first series: "label=value" each.</summary>
    Private Function Puntos(f As Form, grafica As String) As String()
        Dim g = Caja(Of DataVisualization.Charting.Chart)(f, grafica)
        Return g.Series(0).Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)).ToArray()
    End Function

    ''' <summary>
    ''' Ventas > Estadisticas > Ventas diarias por producto and Ventas mensuales por producto: the
    ''' charts of the day (drawn when the panel is set to refresh) and of the month picked
    ''' (searched) show each product's quantity and income, the largest at the top (the last point
    ''' of a bar chart).
    ''' </summary>
    <Fact>
    Public Sub EstadisticasDiariaYMensualPorProducto()
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10,R2:1:50", "2031-03-05 18:00|902|1|R1:1:10",
                       "2031-03-20 12:00|902|1|R3:9:10")
        ' Two of them at another branch: with the branch filter off, both charts count every branch.
        Ejecutar("UPDATE VentasE SET Almacen = 2 WHERE FechaDeVenta IN ('2031-03-05 18:00', '2031-03-20 12:00')")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = AbrirReporte(mdi, "VenEstVentasDiariasPorProducto", "frmEstadisticaVDXProducto")
            Caja(Of DateTimePicker)(f, "dtpFecha").Value = New Date(2031, 3, 5)
            Caja(Of CheckBox)(f, "chbActualizar").Checked = True
            Caja(Of CheckBox)(f, "chbActualizar").Checked = False
            Assert.Equal({"R2=1", "R1=3"}, Puntos(f, "chrtPCantidad"))
            Assert.Equal({"R1=30", "R2=50"}, Puntos(f, "chrtPIngreso"))
            f.Close()
            f = AbrirReporte(mdi, "VenEstVentasMensualesPorProducto", "frmEstadisticaVMXProducto")
            Caja(Of DateTimePicker)(f, "dtpFecha").Value = New Date(2031, 3, 28)
            Caja(Of Button)(f, "btnBuscar").PerformClick()
            Assert.Equal({"R2=1", "R1=3", "R3=9"}, Puntos(f, "chrtPCantidad"))
            Assert.Empty(contestador.Mensajes)
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Estadisticas > Compra Venta Utilidad diaria: the day's products at cost, at price and
    ''' their profit.
    ''' </summary>
    <Fact>
    Public Sub CompraVentaUtilidadDelDia()
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10:6,R2:1:50:35", "2031-03-05 18:00|902|1|R1:1:10:6",
                       "2031-03-06 12:00|902|1|R3:9:10:1")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = AbrirReporte(mdi, "VenEstCompraVentaUtilidadDiaria", "frmCompraVentaUtilidadXDD")
            Caja(Of DateTimePicker)(f, "dtpFecha").Value = New Date(2031, 3, 5)
            Caja(Of Button)(f, "btnGenerarReporte").PerformClick()
            Application.DoEvents()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"R1|TORNILLO|3|18|30|12", "R2|TUERCA|1|35|50|15"}, Mostrado(f, "Detalle"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Productos > Reportes > Productos and Listas de precios: the products of the department and
    ''' family picked, by description, with their brand; and each product's price in each list.
    ''' </summary>
    <Fact>
    Public Sub ReportesDeProductosYListasDePrecios()
        Ejecutar("REPLACE INTO AVI013MAR (Marca, Descripcion) VALUES (901, 'ACME');" &
                 "REPLACE INTO AVI007DEP (Departamento, Descripcion) VALUES (901, 'FERRETERIA'), (902, 'PINTURAS');" &
                 "REPLACE INTO AVI008FAM (Familia, Departamento, Descripcion) VALUES (9011, 901, 'FIJACION'), (9012, 901, 'HERRAMIENTA');" &
                 "REPLACE INTO AVI015PRO (Producto, Descripcion, Departamento, Familia, Marca) VALUES" &
                 " ('R1', 'TORNILLO', 901, 9011, 901), ('R2', 'TUERCA', 901, 9011, NULL), ('R3', 'PINTURA', 902, NULL, 901), ('R4', 'MARTILLO', 901, 9012, 901);" &
                 "DELETE FROM AVI015PLP WHERE Producto LIKE 'R_';" &
                 "INSERT INTO AVI015PLP (Producto, Lista, Precio) VALUES ('R1', 1, 12.5), ('R1', 2, 11), ('R2', 1, 3)")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ProRepProductos")
            Caja(Of ComboBox)(f, "cmbDepartamento").SelectedValue = 901
            Caja(Of ComboBox)(f, "cmbFamilia").SelectedValue = 9011
            Caja(Of ComboBox)(f, "cmbOrdenadoPor").Text = "Descripcion"
            Caja(Of Button)(f, "btnGenerar").PerformClick()
            Assert.Equal({"R1|TORNILLO|901|ACME", "R2|TUERCA||"}, Mostrado(f, "Productos").Select(Function(r) String.Join("|", r.Split("|"c).Take(4))).ToArray())
            Assert.StartsWith("1|SUCURSAL MATRIZ|", Mostrado(f, "rptEncabezadoGV.rpt: Encabezado").Single())
            f = Prueba046Catalogos.Abrir(mdi, "ProRepListasDePrecios")
            Caja(Of ComboBox)(f, "cmbOrdenadoPor").Text = "Descripcion"
            Caja(Of Button)(f, "btnGenerar").PerformClick()
            Assert.Equal({"R1|TORNILLO|1|LISTA 1|12.5", "R1|TORNILLO|2|LISTA 2|11", "R2|TUERCA|1|LISTA 1|3"},
                         Mostrado(f, "LDP").Where(Function(r) r Like "R#|*").ToArray())
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' 107's ticket of a sale, as the cash cut (060) asks for it to be shown: the viewer dialog holds the
    ''' sale's lines, the till's letterhead and legend, and the sale's taxes and payment calendar.
    ''' </summary>
    <Fact>
    Public Sub TicketDeUnaVenta()
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10,R2:1:50")
        Dim venta = CInt(Ejecutar("SELECT MAX(IdVentaE) FROM VentasE"))
        Ejecutar($"UPDATE VentasE SET Caja = 91 WHERE IdVentaE = {venta};" &
                 "REPLACE INTO AVI022CAJ (Almacen, Caja, Descripcion, MembreteTT, LeyendaTT) VALUES (1, 91, 'CAJA 91', 901, 901);" &
                 "REPLACE INTO AVI020MEMD (Membrete, Renglon, Descripcion) VALUES (901, 1, 'FERRETERIA LA MATRIZ'), (901, 2, 'RFC XAXX010101000');" &
                 "REPLACE INTO AVI021LEYD (Leyenda, Renglon, Descripcion) VALUES (901, 1, 'GRACIAS POR SU COMPRA');" &
                 $"INSERT INTO VentasDImpuestos SELECT IdVentaE, IdVentaD, '002', 'Tasa', 0.16, Importe * 0.16 FROM VentasD WHERE IdVentaE = {venta};" &
                 $"INSERT INTO CalendarioDePagos VALUES ({venta}, 1, '2031-04-05', 35), ({venta}, 2, '2031-05-05', 35)")
        Using contestador As New ContestadorDeMensajes
            Dim detalle As String() = Nothing, membrete As String() = Nothing, leyenda As String() = Nothing
            Dim impuestos As String() = Nothing, calendario As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmTicket", Sub(f)
                                                           detalle = Mostrado(f, "Detalle")
                                                           membrete = Mostrado(f, "rptEncabezadoTkt80.rpt: Membrete")
                                                           leyenda = Mostrado(f, "rptLeyendaTkt80.rpt: Leyenda")
                                                           impuestos = Mostrado(f, "siImpuestos: Impuestos")
                                                           calendario = Mostrado(f, "siCalendario: Calendario")
                                                           f.Close()
                                                       End Sub)
            Call New clsImprimirTicket.clsImprimirTicket().ImprimirTicket("SERVIDOR", Base, venta, True, "", False, False, True, "", False, False, False, 1, "")
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"R1|TORNILLO|2|10|20", "R2|TUERCA|1|50|50"}, detalle.Select(Function(r) String.Join("|", r.Split("|"c).Skip(7))).ToArray())
            Assert.Equal({"1|FERRETERIA LA MATRIZ", "2|RFC XAXX010101000"}, membrete.Select(Function(r) String.Join("|", r.Split("|"c).Take(2))).ToArray())
            Assert.Equal("1|GRACIAS POR SU COMPRA", leyenda.Single().Substring(0, 23))
            Assert.Equal({"002|Tasa|0.16|11.2"}, impuestos)
            Assert.Equal({"1|2031-04-05|35", "2|2031-05-05|35"}, calendario)
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Reportes > Detalle de movimientos, logged in to a branch: the till chosen in the list
    ''' opens 084's movements printout of a day: the cover by payment form (sales and instalments,
    ''' not the payment of a sale cancelled), the day's sales, instalments and service payments, and
    ''' the instalments due that day.
    ''' </summary>
    <Fact>
    Public Sub MovimientosDeUnaCajaEnUnDia()
        Dim almacen As Integer = 870000 + CInt(Now.Ticks Mod 100000)
        PruebaExistencias.Sucursal(almacen, "SUCURSAL CAJAS")
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10,R2:1:50", "2031-03-05 12:00|902|4|R3:1:10", "2031-03-06 12:00|902|1|R3:5:10", "2031-03-05 12:30|901|1|R1:8:10")
        Dim primera = CInt(Ejecutar("SELECT MIN(IdVentaE) FROM VentasE WHERE YEAR(FechaDeVenta) = 2031"))
        Ejecutar($"UPDATE VentasE SET Almacen = {almacen}, Caja = 92 WHERE YEAR(FechaDeVenta) = 2031;" &
                 $"UPDATE VentasE SET OperacionCancelada = TRUE WHERE IdVentaE = {primera + 3};" &
                 $"INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES ({almacen}, 92, 'CAJA 92');" &
                 "DELETE FROM Pagos WHERE YEAR(FechaPago) = 2031; DELETE FROM PagosPOSE WHERE YEAR(FechaDePago) = 2031;" &
                 "INSERT INTO Pagos (IdVentaE, IdAbonoE, Almacen, Caja, FechaPago, FormaDePagoP, MonedaP, Monto, MontoMN, Pagado, PagadoMN) VALUES" &
                 $" ({primera}, 0, {almacen}, 92, '2031-03-05 10:01', '01', 'MXN', 70, 70, 70, 70), ({primera + 1}, 0, {almacen}, 92, '2031-03-05 12:01', '04', 'MXN', 10, 10, 10, 10)," &
                 $" ({primera + 1}, 1, {almacen}, 92, '2031-03-05 13:00', '01', 'MXN', 15, 15, 15, 15), ({primera + 2}, 0, {almacen}, 92, '2031-03-06 12:01', '01', 'MXN', 50, 50, 50, 50)," &
                 $" ({primera + 3}, 0, {almacen}, 92, '2031-03-05 12:31', '01', 'MXN', 80, 80, 80, 80);" &
                 $"INSERT INTO PagosPOSE (FechaDePago, Almacen, Caja, Conceptos, ValorTotal, ValorTotalMN) VALUES ('2031-03-05 11:00', {almacen}, 92, 2, 120, 120);" &
                 $"INSERT INTO CalendarioDePagos VALUES ({primera + 2}, 1, '2031-03-05', 25)")
        Using contestador As New ContestadorDeMensajes
            Dim caratula As String() = Nothing, ventas As String() = Nothing, abonos As String() = Nothing
            Dim servicios As String() = Nothing, porRecibir As String() = Nothing
            Dim mdi = Sesion.Iniciar(almacen)
            Dim lista = Prueba046Catalogos.Abrir(mdi, "VenRepDetalleDeMovimientos")
            Dim cajas = Caja(Of DataGridView)(lista, "dgvCajas")
            cajas.CurrentCell = cajas.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(1).Value) = 92).Cells(0)
            Prueba046Catalogos.CuandoAbra("frmDetalleDeMovimientos",
                Sub(f)
                    Try
                        Caja(Of DateTimePicker)(f, "dtpFecha").Value = New Date(2031, 3, 5, 9, 0, 0)
                        Caja(Of Button)(f, "btnProcesar").PerformClick()
                        caratula = Mostrado(f, "Caratula")
                        ventas = Mostrado(f, "Ventas")
                        abonos = Mostrado(f, "Abonos")
                        servicios = Mostrado(f, "Servicios")
                        porRecibir = Mostrado(f, "AbonosPR")
                    Finally
                        f.Close()
                    End Try
                End Sub)
            Caja(Of Button)(lista, "btnMovimientosDeCaja").PerformClick()
            mdi.Dispose()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"01|Efectivo|70|15|85", "04|Tarjeta de crédito|10|0|10"}, caratula)
            Assert.Equal({$"{primera}|10:00:00|901|CLIENTE REPORTE UNO||70|70|False", $"{primera + 1}|12:00:00|902|CLIENTE REPORTE DOS||10|10|False",
                          $"{primera + 3}|12:30:00|901|CLIENTE REPORTE UNO||80|80|True"}, ventas)
            Assert.Equal({$"{primera + 1}|1|13:00:00|01|15"}, abonos)
            Assert.Equal({"2|120"}, servicios.Select(Function(r) String.Join("|", r.Split("|"c).Skip(2).Take(2))).ToArray())
            Assert.Equal({$"{primera + 2}|902|CLIENTE REPORTE DOS|1|2031-03-05|25"}, porRecibir)
        End Using
    End Sub

    ''' <summary>Clicks a menu item whose report opens as a dialog and returns what its viewer showed in the tab named.</summary>
    Private Function ReporteDelMenu(mdi As Form, opcion As String, forma As String, pestana As String) As String()
        Dim filas As String() = Nothing
        Prueba046Catalogos.CuandoAbra(forma, Sub(f)
                                                 Try
                                                     filas = Mostrado(f, pestana)
                                                 Finally
                                                     f.Close()
                                                 End Try
                                             End Sub)
        CType(mdi.GetType().GetProperty(opcion, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
        Return filas
    End Function

    ''' <summary>
    ''' Terceros > Clientes > Reportes > Precios por cliente and Productos por cliente: each
    ''' customer's assigned products (by customer name), with the price of the list the customer keeps.
    ''' </summary>
    <Fact>
    Public Sub ReportesDePreciosYProductosPorCliente()
        EscribirVentas()
        Ejecutar("DELETE FROM AVI023CLIP WHERE Cliente IN (901, 902);" &
                 "INSERT INTO AVI023CLIP (Cliente, Producto, Lista) VALUES (901, 'R1', 1), (901, 'R2', 1), (902, 'R1', 2);" &
                 "DELETE FROM AVI015PLP WHERE Producto LIKE 'R_';" &
                 "INSERT INTO AVI015PLP (Producto, Lista, Precio) VALUES ('R1', 1, 12.5), ('R1', 2, 11), ('R2', 1, 3)")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim clientes = ReporteDelMenu(mdi, "TerCliRepPreciosPorCliente", "frmClientesConPA", "Clientes")
            Assert.Equal({"902|CLIENTE REPORTE DOS|R1|TORNILLO||2|11", "901|CLIENTE REPORTE UNO|R1|TORNILLO||1|12.5", "901|CLIENTE REPORTE UNO|R2|TUERCA||1|3"},
                         clientes.Where(Function(r) r.StartsWith("90")).ToArray())
            Dim productos = ReporteDelMenu(mdi, "TerCliRepProductosPorCliente", "frmProductosXC", "Productos")
            Assert.Equal({"902|R1|2", "901|R1|1", "901|R2|1"},
                         productos.Where(Function(r) r.StartsWith("90")).Select(Function(r) String.Join("|", r.Split("|"c)(0), r.Split("|"c)(2), r.Split("|"c)(5))).ToArray())
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' 007: the delivery address of a sale is refused without who receives it and registered once
    ''' complete; then the sale note, as the till asks for it, holds the sale's lines, that address
    ''' and the till's return policy.
    ''' </summary>
    <Fact>
    Public Sub DomicilioDeEntregaYNotaDeVenta()
        EscribirVentas("2031-03-05 10:00|901|1|R1:2:10,R2:1:50")
        Dim venta = CInt(Ejecutar("SELECT MAX(IdVentaE) FROM VentasE"))
        Dim politica = CInt(Ejecutar("INSERT INTO AVI026PDD (Descripcion) VALUES ('SIN DEVOLUCION EN OFERTAS'); SELECT LAST_INSERT_ID()"))
        Ejecutar($"UPDATE VentasE SET Caja = 93 WHERE IdVentaE = {venta};" &
                 $"REPLACE INTO AVI022CAJ (Almacen, Caja, Descripcion, IdPoliticaE) VALUES (1, 93, 'CAJA 93', {politica})")
        Using contestador As New ContestadorDeMensajes
            Using f As New clsImprimirNota.frmDomicilioDeEntrega With {.Servidor = "SERVIDOR", .BaseDeDatos = Base, .IdVentaE = venta}
                f.Show()
                Caja(Of TextBox)(f, "tbDomicilio").Text = "AV. JUAREZ 10"
                Caja(Of TextBox)(f, "tbColonia").Text = "CENTRO"
                Caja(Of Button)(f, "btnRegistrar").PerformClick()
                Application.DoEvents()
                Assert.Single(contestador.Mensajes)
                Assert.Null(Ejecutar($"SELECT Recibe FROM DomiciliosDeEntrega WHERE IdVentaE = {venta}"))
                Caja(Of TextBox)(f, "tbRecibe").Text = "ANA PEREZ"
                Caja(Of Button)(f, "btnRegistrar").PerformClick()
                Assert.False(f.Visible)
            End Using
            contestador.Mensajes.Clear()
            Dim tablas As New Dictionary(Of String, String())
            Prueba046Catalogos.CuandoAbra("frmNota", Sub(f)
                                                         Try
                                                             For Each t In {"NDVD", "DDE", "PDD"}
                                                                 tablas(t) = Mostrado(f, t)
                                                             Next
                                                         Finally
                                                             f.Close()
                                                         End Try
                                                     End Sub)
            Call New clsImprimirNota.clsImprimirNota().ImprimirNota("SERVIDOR", Base, venta, "")
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"R1|TORNILLO|2|10|20", "R2|TUERCA|1|50|50"}, tablas("NDVD"))
            Assert.Equal($"{venta}|AV. JUAREZ 10||CENTRO||||ANA PEREZ|||", tablas("DDE").Single())
            Assert.Equal({$"{politica}|SIN DEVOLUCION EN OFERTAS"}, tablas("PDD"))
        End Using
    End Sub

    ''' <summary>
    ''' Almacenes > Reportes > Compras > General de compras: the first quarter of 2031,
    ''' concentrated, gives each product bought in the branch (not in April), the most bought first.
    ''' The filter shows whole (its order direction within its panel) and the viewer lies below it.
    ''' </summary>
    <Fact>
    Public Sub GeneralDeComprasDelTrimestre()
        EscribirVentas()
        Ejecutar("DELETE d FROM AVI014COMD d JOIN AVI014COM e ON e.IdCompraE = d.IdCompraE WHERE YEAR(e.Fecha) = 2031;" &
                 "DELETE FROM AVI014COM WHERE YEAR(Fecha) = 2031;" &
                 "REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (901, 'PROVEEDOR REPORTE');")
        For Each compra In {"2031-01-10|R1:10:5", "2031-02-11|R1:5:5,R2:3:20", "2031-04-01|R2:100:20"}
            Dim partes = compra.Split("|"c)
            Ejecutar($"INSERT INTO AVI014COM (Almacen, Proveedor, Fecha, NFactura) VALUES (1, 901, '{partes(0)}', 'F-{partes(0)}')")
            For Each renglon In partes(1).Split(","c)
                Dim r = renglon.Split(":"c)
                Ejecutar($"INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) SELECT MAX(IdCompraE), '{r(0)}', (SELECT Descripcion FROM AVI015PRO WHERE Producto = '{r(0)}'), {r(1)}, {r(2)}, {r(1)} * {r(2)} FROM AVI014COM")
            Next
        Next
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Dim f = AbrirReporte(mdi, "AlmRepComGeneralDeCompras", "frmRptGeneralDeCompras")
            FiltroDePeriodosALaVista(f)
            Caja(Of RadioButton)(f, "rbtnPeriodos").Checked = True
            Caja(Of ComboBox)(f, "cmbTipoPeriodo").Text = "Trimestral"
            Caja(Of ComboBox)(f, "cmbPeriodo").SelectedIndex = 0
            Caja(Of NumericUpDown)(f, "nudAño").Value = 2031
            Caja(Of RadioButton)(f, "rbtnConcentrado").Checked = True
            Caja(Of ComboBox)(f, "cmbOrden").Text = "Cantidad"
            Caja(Of ComboBox)(f, "cmbDireccion").Text = "Descendente"
            Buscar(f)
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"||||R1|TORNILLO|15|75", "||||R2|TUERCA|3|60"}, Mostrado(f, "Compras"))
            Assert.Equal({"DescripcionPeriodo|Enero_Febrero_Marzo"}, Mostrado(f, "Parametros"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Almacenes > Reportes > Compras > Compras (090): the first quarter of 2031 gives each purchase of the
    ''' branch (not April's) with its pieces, amount, what was paid to the supplier and what is left on credit.
    ''' </summary>
    <Fact>
    Public Sub ComprasDelTrimestre()
        EscribirVentas()
        Ejecutar("DELETE d FROM AVI014COMD d JOIN AVI014COM e ON e.IdCompraE = d.IdCompraE WHERE YEAR(e.Fecha) = 2031;" &
                 "DELETE FROM AVI014COM WHERE YEAR(Fecha) = 2031; DELETE FROM AVI016PAG WHERE YEAR(FechaPago) = 2031;" &
                 "REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (901, 'PROVEEDOR REPORTE');" &
                 "INSERT INTO AVI014COM (Almacen, Proveedor, Fecha, NFactura) VALUES (1, 901, '2031-01-10', 'F-1'), (1, 901, '2031-02-11', 'F-2'), (1, 901, '2031-04-01', 'F-3')")
        Dim compra = CInt(Ejecutar("SELECT MIN(IdCompraE) FROM AVI014COM WHERE YEAR(Fecha) = 2031"))
        Ejecutar($"INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) VALUES ({compra}, 'R1', 'TORNILLO', 10, 5, 50), ({compra}, 'R2', 'TUERCA', 2, 20, 40), ({compra + 1}, 'R1', 'TORNILLO', 4, 5, 20), ({compra + 2}, 'R2', 'TUERCA', 100, 20, 2000);" &
                 $"INSERT INTO AVI016PAG (IdCompraE, IdAbonoE, Almacen, FechaPago, FormaDePago, Pagado, PagadoMN) VALUES ({compra}, 1, 1, '2031-01-10 12:00', '03', 30, 30)")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = AbrirReporte(mdi, "AlmRepComCompras", "frmReporteCompras")
            Caja(Of RadioButton)(f, "rbtnPeriodos").Checked = True
            Caja(Of ComboBox)(f, "cmbTipoPeriodo").Text = "Trimestral"
            Caja(Of ComboBox)(f, "cmbPeriodo").SelectedIndex = 0
            Caja(Of NumericUpDown)(f, "nudAño").Value = 2031
            Caja(Of ComboBox)(f, "cmbOrden").Text = "Importe"
            Caja(Of ComboBox)(f, "cmbDireccion").Text = "Descendente"
            Buscar(f)
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({$"{compra}|PROVEEDOR REPORTE|90|60|30", $"{compra + 1}|PROVEEDOR REPORTE|20|20|0"},
                         Mostrado(f, "RDC").Select(Function(r) r.Split("|"c)).Select(Function(c) String.Join("|", c(0), c(2), c(6), c(14), c(15))))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Compras > Reportes > Detalle de movimientos (088): the day's purchases of the branch with
    ''' their amounts, and the day's payments to suppliers.
    ''' </summary>
    <Fact>
    Public Sub MovimientosDeComprasDeUnDia()
        EscribirVentas()
        Ejecutar("DELETE d FROM AVI014COMD d JOIN AVI014COM e ON e.IdCompraE = d.IdCompraE WHERE YEAR(e.Fecha) = 2031;" &
                 "DELETE FROM AVI014COM WHERE YEAR(Fecha) = 2031; DELETE FROM AVI016PAG WHERE YEAR(FechaPago) = 2031;" &
                 "REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (901, 'PROVEEDOR REPORTE');" &
                 "INSERT INTO AVI014COM (Almacen, Proveedor, Fecha, NFactura) VALUES (1, 901, '2031-01-10 09:30', 'F-1'), (1, 901, '2031-01-11 09:30', 'F-2')")
        Dim compra = CInt(Ejecutar("SELECT MIN(IdCompraE) FROM AVI014COM WHERE YEAR(Fecha) = 2031"))
        Ejecutar($"INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) VALUES ({compra}, 'R1', 'TORNILLO', 10, 5, 50), ({compra}, 'R2', 'TUERCA', 2, 20, 40);" &
                 $"INSERT INTO AVI016PAG (IdCompraE, IdAbonoE, Almacen, FechaPago, FormaDePago, Pagado, PagadoMN) VALUES ({compra}, 1, 1, '2031-01-10 12:00', '03', 90, 90), ({compra}, 2, 1, '2031-01-12 12:00', '01', 5, 5)")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim compras As String() = Nothing, pagos As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmDetalleDeMovimientos",
                Sub(f)
                    Try
                        Caja(Of DateTimePicker)(f, "dtpFecha").Value = New Date(2031, 1, 10, 8, 0, 0)
                        Caja(Of Button)(f, "btnProcesar").PerformClick()
                        compras = Mostrado(f, "Compras")
                        pagos = Mostrado(f, "Pagos")
                    Finally
                        f.Close()
                    End Try
                End Sub)
            CType(mdi.GetType().GetProperty("ComRepDetalleDeMovimientos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({$"{compra}|09:30:00|901|PROVEEDOR REPORTE||F-1|PPD|90"}, compras)
            Assert.Equal({$"{compra}|901|PROVEEDOR REPORTE|1|12:00:00|03|90"}, pagos)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' 078's quotation printouts as the quoting station asks for them (not printed): the full page
    ''' and the 58 mm ticket open the quotation window with the quotation's lines, the customer's
    ''' mail to send it to, and, on the ticket, the station's letterhead.
    ''' </summary>
    <Fact>
    Public Sub CotizacionCompletaYEnTicket()
        EscribirVentas()
        Ejecutar("UPDATE AVI023CLI SET `e-mail1` = 'uno@cliente.mx', Movil = '5512345678' WHERE Cliente = 901;" &
                 "REPLACE INTO AVI024COT (Almacen, Cotizador, Descripcion, MembreteTT) VALUES (1, 91, 'COTIZADOR 91', 902);" &
                 "REPLACE INTO AVI020MEMD (Membrete, Renglon, Descripcion) VALUES (902, 1, 'COTIZACIONES LA MATRIZ');" &
                 "INSERT INTO CotizacionesE (FechaDeCotizacion, Almacen, Cotizador, Cotizacion, Cliente) VALUES ('2031-03-05 10:00', 1, 91, 1, 901)")
        Dim cotizacion = CInt(Ejecutar("SELECT MAX(IdCotizacionE) FROM CotizacionesE"))
        Ejecutar($"INSERT INTO CotizacionesD (IdCotizacionE, Producto, Descripcion, Cantidad, Precio, Importe) VALUES ({cotizacion}, 'R1', 'TORNILLO', 4, 10, 40), ({cotizacion}, 'R3', 'PINTURA', 1, 200, 200)")
        Using contestador As New ContestadorDeMensajes
            For Each ancho In {"H", "58"}
                Dim lineas As String() = Nothing, membrete As String() = Nothing, correo As String = Nothing
                Prueba046Catalogos.CuandoAbra("frmRptCotizaciones", Sub(f)
                                                                        Try
                                                                            lineas = Mostrado(f, "Cotizacion")
                                                                            membrete = Mostrado(f, "rptEncabezadoCot58.rpt: Membrete")
                                                                            correo = Caja(Of TextBox)(f, "tbEMail1").Text
                                                                        Finally
                                                                            f.Close()
                                                                        End Try
                                                                    End Sub)
                If ancho = "H" Then
                    Call New melbeTor.clsRptCotizaciones().ImprimirCotizacionH("SERVIDOR", Base, cotizacion, False, 1, "")
                Else
                    Call New melbeTor.clsRptCotizaciones().ImprimirCotizacionT("SERVIDOR", Base, cotizacion, False, "", False, True, False, "", False, False, False, 1, "")
                    Assert.Equal("1|COTIZACIONES LA MATRIZ", membrete.Single().Substring(0, 24))
                End If
                Assert.Equal({"R1|TORNILLO|4|10|40", "R3|PINTURA|1|200|200"}, lineas.Select(Function(r) String.Join("|", r.Split("|"c).Skip(11))).ToArray())
                Assert.Equal("uno@cliente.mx", correo)
            Next
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Pagar servicios > Reportes de pago de servicios (014): the services paid at one
    ''' till between two dates, of the category picked, with their quantities and amounts.
    ''' </summary>
    <Fact>
    Public Sub ReporteDePagoDeServicios()
        Ejecutar("INSERT INTO AVI002ALM (Almacen, Nombre) VALUES (1, 'SUCURSAL MATRIZ') ON DUPLICATE KEY UPDATE Nombre = 'SUCURSAL MATRIZ';" &
                 "REPLACE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 94, 'CAJA 94');" &
                 "INSERT IGNORE INTO CategoriasPYS (Categoria, Descripcion) VALUES ('R9LUZ', 'R9 LUZ'), ('R9AGUA', 'R9 AGUA');" &
                 "INSERT IGNORE INTO SubCategoriasPYS (Categoria, SubCategoria, Descripcion) VALUES ('R9LUZ', 'R9CFE', 'R9 CFE'), ('R9AGUA', 'R9SAC', 'R9 SACMEX');" &
                 "INSERT IGNORE INTO ProductosYServicios (Codigo, Descripcion, Categoria, SubCategoria) VALUES ('R9L1', 'RECIBO DE LUZ', 'R9LUZ', 'R9CFE'), ('R9A1', 'RECIBO DE AGUA', 'R9AGUA', 'R9SAC');" &
                 "DELETE d FROM PagosPOSD d JOIN PagosPOSE e ON e.IdPOSE = d.IdPOSE WHERE e.Caja = 94;" &
                 "DELETE FROM PagosPOSE WHERE Caja = 94")
        For Each pago In {"2031-03-05 10:00|R9L1:1:350,R9A1:1:120", "2031-03-07 10:00|R9L1:2:200", "2031-03-20 10:00|R9L1:1:999"}
            Dim partes = pago.Split("|"c)
            Ejecutar($"INSERT INTO PagosPOSE (FechaDePago, Almacen, Caja) VALUES ('{partes(0)}', 1, 94)")
            For Each renglon In partes(1).Split(","c)
                Dim r = renglon.Split(":"c)
                Ejecutar($"INSERT INTO PagosPOSD (IdPOSE, Codigo, Descripcion, Cantidad, PrecioUnitario, PrecioFinalMN) SELECT MAX(IdPOSE), '{r(0)}', (SELECT Descripcion FROM ProductosYServicios WHERE Codigo = '{r(0)}'), {r(1)}, {r(2)}, {r(1)} * {r(2)} FROM PagosPOSE")
            Next
        Next
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = AbrirReporte(mdi, "VenPSReporteDePagoDeServicios", "frmPagoServicios")
            Caja(Of ComboBox)(f, "cmbCaja").SelectedValue = 94
            Caja(Of CheckBox)(f, "chbUsarC").Checked = True
            Caja(Of ComboBox)(f, "cmbCategorias").SelectedValue = "R9LUZ"
            Caja(Of DateTimePicker)(f, "dtpFechaDesde").Value = New Date(2031, 3, 1)
            Caja(Of DateTimePicker)(f, "dtpFechaHasta").Value = New Date(2031, 3, 10)
            Caja(Of Button)(f, "btnImprimir").PerformClick()
            Application.DoEvents()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"R9L1|RECIBO DE LUZ|R9LUZ|R9 LUZ|R9CFE|R9 CFE|3|750"}, Mostrado(f, "PYS"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' 107's ticket of a services payment at 48 mm, as 060 asks for it to be shown: the services
    ''' paid and the till's letterhead.
    ''' </summary>
    <Fact>
    Public Sub TicketDeUnPagoDeServicios()
        Ejecutar("INSERT INTO AVI002ALM (Almacen, Nombre) VALUES (1, 'SUCURSAL MATRIZ') ON DUPLICATE KEY UPDATE Nombre = 'SUCURSAL MATRIZ';" &
                 "REPLACE INTO AVI022CAJ (Almacen, Caja, Descripcion, MembreteTT) VALUES (1, 95, 'CAJA 95', 903);" &
                 "REPLACE INTO AVI020MEMD (Membrete, Renglon, Descripcion) VALUES (903, 1, 'PAGO DE SERVICIOS');" &
                 "INSERT INTO PagosPOSE (FechaDePago, Almacen, Caja) VALUES ('2031-03-05 10:00', 1, 95)")
        Dim pago = CInt(Ejecutar("SELECT MAX(IdPOSE) FROM PagosPOSE"))
        Ejecutar($"INSERT INTO PagosPOSD (IdPOSE, Codigo, Descripcion, Cantidad, PrecioUnitario, PrecioFinalMN) VALUES ({pago}, 'R9L1', 'RECIBO DE LUZ', 1, 350, 350)")
        Using contestador As New ContestadorDeMensajes
            Dim detalle As String() = Nothing, membrete As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmTicket", Sub(f)
                                                           Try
                                                               detalle = Mostrado(f, "Detalle")
                                                               membrete = Mostrado(f, "rptEncabezadoTkt48.rpt: Membrete")
                                                           Finally
                                                               f.Close()
                                                           End Try
                                                       End Sub)
            Call New clsImprimirTicket.clsImprimirTicketPOS().ImprimirTicketPOS("SERVIDOR", Base, pago, True, "", True, False, False, "", False, False, False, 1, "")
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"R9L1|RECIBO DE LUZ|1|350|350"}, detalle.Select(Function(r) String.Join("|", r.Split("|"c).Skip(5))).ToArray())
            Assert.Equal("1|PAGO DE SERVICIOS", membrete.Single().Substring(0, 19))
        End Using
    End Sub

    ''' <summary>
    ''' Compras > Reportes > Productos comprados (125): the lines bought from the supplier picked in
    ''' the month picked, not another supplier's nor another month's. The filter shows whole and the
    ''' viewer lies below it.
    ''' </summary>
    <Fact>
    Public Sub ProductosCompradosAUnProveedor()
        EscribirVentas()
        Ejecutar("DELETE d FROM AVI014COMD d JOIN AVI014COM e ON e.IdCompraE = d.IdCompraE WHERE YEAR(e.Fecha) = 2031;" &
                 "DELETE FROM AVI014COM WHERE YEAR(Fecha) = 2031;" &
                 "REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (901, 'PROVEEDOR REPORTE'), (902, 'PROVEEDOR OTRO');" &
                 "INSERT INTO AVI014COM (Almacen, Proveedor, Fecha, NFactura) VALUES (1, 901, '2031-02-10', 'F-1'), (1, 902, '2031-02-11', 'F-2'), (1, 901, '2031-03-01', 'F-3')")
        Dim compra = CInt(Ejecutar("SELECT MIN(IdCompraE) FROM AVI014COM WHERE YEAR(Fecha) = 2031"))
        Ejecutar($"INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Cantidad, Costo, Importe) VALUES ({compra}, 'R1', 'TORNILLO', 10, 5, 50)," &
                 $" ({compra + 1}, 'R2', 'TUERCA', 3, 20, 60), ({compra + 2}, 'R1', 'TORNILLO', 7, 5, 35)")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Dim f = AbrirReporte(mdi, "ComRepProductosComprados", "frmReporteCXPRV")
            FiltroDePeriodosALaVista(f)
            Caja(Of ComboBox)(f, "cmbProveedor").SelectedValue = 901
            Caja(Of RadioButton)(f, "rbtnPeriodos").Checked = True
            Caja(Of ComboBox)(f, "cmbTipoPeriodo").Text = "Mensual"
            Caja(Of ComboBox)(f, "cmbPeriodo").SelectedIndex = 1
            Caja(Of NumericUpDown)(f, "nudAño").Value = 2031
            Caja(Of ComboBox)(f, "cmbOrden").Text = "Producto"
            Caja(Of ComboBox)(f, "cmbDireccion").Text = "Ascendente"
            Buscar(f)
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({$"901|PROVEEDOR REPORTE|{compra}|2031-02-10|F-1|R1|TORNILLO|10|5|50"}, Mostrado(f, "Compras"))
            Assert.Equal({"DescripcionPeriodo|Febrero"}, Mostrado(f, "Parametros"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub
End Class
