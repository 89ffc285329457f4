Imports Xunit

''' <summary>
''' 103's sale reprint from its menu item, on sales made as the till makes them (PruebaVentas).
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
    ''' and its ticket is reprinted at the width clicked among the dialog's choices (58 mm), holding
    ''' the sale's lines; the screen takes input again once the ticket's viewer closes.
    ''' </summary>
    <Fact>
    Public Sub ReimprimeElTicketDeUnaVentaDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            PruebaVentas.Consulta("DELETE FROM VentasE WHERE Almacen = 1 AND Caja = 5")
            PruebaVentas.Consulta("INSERT IGNORE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 5, 'CAJA 5')")
            Dim A = PruebaVentas.Venta(5, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
            Dim B = PruebaVentas.Venta(5, {"P3", 1D, 80D}, {"01", 80D})
            ' Warehouse 1 with its national currency, which the screen's currencies start from.
            PruebaExistencias.Sucursal(1, "MATRIZ")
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
            Dim visor As String = Nothing, opcion As Boolean, pestanas As String = ""
            Prueba046Catalogos.CuandoAbra("frmSeleccionarImpresora", Sub(d)
                                                                       Dim De58 = CType(Prueba046Catalogos.Caja(d, "rbtnITT58"), RadioButton)
                                                                       opcion = De58.Visible AndAlso De58.Enabled
                                                                       De58.PerformClick()
                                                                       CType(Prueba046Catalogos.Caja(d, "btnAceptar"), Button).PerformClick()
                                                                   End Sub)
            Prueba046Catalogos.CuandoAbra("frmTicket", Sub(d)
                                                         detalle = PruebaReportes.Mostrado(d, "Detalle")
                                                         pestanas = String.Join(",", CType(Prueba046Catalogos.Caja(d, "tcDatos"), TabControl).TabPages.Cast(Of TabPage).Select(Function(t) t.Name))
                                                         visor = d.Name
                                                         d.Close()
                                                     End Sub)
            ClicEnCelda(ventas, 22, 1)
            Assert.Equal("frmTicket", visor)
            Assert.True(opcion)
            Assert.Contains("rptEncabezadoTkt58.rpt: Membrete", pestanas)
            Assert.True(mdi.Enabled AndAlso f.Enabled)
            Assert.Equal(2, detalle.Length)
            Assert.Contains(detalle, Function(r) r.Contains("PRODUCTO P1"))
            Assert.Equal("1", GetSetting("AVI7", "RV", "TKT58", "0"))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A search in another currency is kept: the screen opened again shows that currency, with the
    ''' national one unticked; a search in the national currency puts it back.
    ''' </summary>
    <Fact>
    Public Sub LaMonedaDeLaBusquedaSeConservaAlVolverAAbrir()
        Using contestador As New ContestadorDeMensajes
            PruebaExistencias.Sucursal(1, "MATRIZ")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "VenReimprimirVentas")
            CType(Prueba046Catalogos.Caja(f, "chbMonedaNacional"), CheckBox).Checked = False
            CType(Prueba046Catalogos.Caja(f, "cmbMoneda"), ComboBox).SelectedValue = "USD"
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            f.Close()
            f = Prueba046Catalogos.Abrir(mdi, "VenReimprimirVentas")
            Dim Nacional = CType(Prueba046Catalogos.Caja(f, "chbMonedaNacional"), CheckBox)
            Assert.False(Nacional.Checked)
            Assert.Equal("USD", CType(Prueba046Catalogos.Caja(f, "cmbMoneda"), ComboBox).SelectedValue)
            Nacional.Checked = True
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            mdi.Dispose()
        End Using
    End Sub
End Class
