Imports Xunit

''' <summary>
''' 103's sale reprint from its menu item, on sales made as the till makes them (PruebaVentas).
''' Out of the build (Pruebas.vbproj) until 103 joins: it waits for 004's frmProducto.
''' </summary>
Public Class Prueba103ReimprimirVentas

    ''' <summary>Raises a grid's CellClick on a cell, as a click on it does.</summary>
    Private Shared Sub ClicEnCelda(dgv As DataGridView, columna As Integer, renglon As Integer)
        dgv.CurrentCell = dgv.Rows(renglon).Cells(columna)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(columna, renglon)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ventas > Reimprimir ventas: a till's sales of the day are found, a sale's lines are shown,
    ''' and its ticket is reprinted at the width chosen, holding the sale's lines.
    ''' </summary>
    <Fact>
    Public Sub ReimprimeElTicketDeUnaVentaDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            PruebaVentas.Consulta("DELETE FROM VentasE WHERE Almacen = 1 AND Caja = 5")
            PruebaVentas.Consulta("INSERT IGNORE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 5, 'CAJA 5')")
            Dim A = PruebaVentas.Venta(5, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
            Dim B = PruebaVentas.Venta(5, {"P3", 1D, 80D}, {"01", 80D})
            Dim datos As New DataSet
            Dim almacenes = datos.Tables.Add("Almacenes")
            almacenes.Columns.Add("Almacen", GetType(Integer)) : almacenes.Columns.Add("Nombre")
            almacenes.Rows.Add(1, "MATRIZ")
            Dim monedas = datos.Tables.Add("TdeMSAT")
            For Each c In {"Moneda", "Descripcion"} : monedas.Columns.Add(c) : Next
            For Each c In {"Decimales", "PorcentajeVariacion", "ValorDeCompra", "ValorDeVenta", "ValorPromedio"} : monedas.Columns.Add(c, GetType(Decimal)) : Next
            monedas.Columns.Add("InicioVigencia", GetType(Date)) : monedas.Columns.Add("FinVigencia", GetType(Date)) : monedas.Columns.Add("Predeterminado", GetType(Boolean))
            monedas.Rows.Add("MXN", "PESO MEXICANO", 2, 0, 1, 1, 1, Today, Today, True)
            monedas.Rows.Add("USD", "DOLAR AMERICANO", 2, 0, 17, 18, 17.5, Today, Today, False)
            GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("dsDGyCP").SetValue(Nothing, datos)

            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "VenReimprimirVentas")
            CType(Prueba046Catalogos.Caja(f, "chbSeleccionarCaja"), CheckBox).Checked = True
            CType(Prueba046Catalogos.Caja(f, "cmbCajas"), ComboBox).SelectedValue = 5
            CType(Prueba046Catalogos.Caja(f, "chbIncluirFechas"), CheckBox).Checked = True
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim ventas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView)
            Assert.Equal({B, A}, ventas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray())

            ClicEnCelda(ventas, 21, 1)
            Dim articulos = CType(Prueba046Catalogos.Caja(f, "dgvArticulos"), DataGridView)
            Assert.Equal("P1,P2", String.Join(",", articulos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value))))

            ' The ticket of A at 58 mm.
            Dim detalle As String() = Nothing
            Dim visor As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmSeleccionarImpresora", Sub(d)
                                                                       CType(Prueba046Catalogos.Caja(d, "rbtnITT58"), RadioButton).Checked = True
                                                                       CType(Prueba046Catalogos.Caja(d, "btnAceptar"), Button).PerformClick()
                                                                   End Sub)
            Prueba046Catalogos.CuandoAbra("frmTicket", Sub(d)
                                                         detalle = PruebaReportes.Mostrado(d, "Detalle")
                                                         visor = d.Name
                                                         d.Close()
                                                     End Sub)
            ClicEnCelda(ventas, 22, 1)
            Assert.Equal("frmTicket", visor)
            Assert.Equal(2, detalle.Length)
            Assert.Contains(detalle, Function(r) r.Contains("PRODUCTO P1"))
            Assert.Equal("1", GetSetting("AVI7", "RV", "TKT58", "0"))
            mdi.Dispose()
        End Using
    End Sub
End Class
