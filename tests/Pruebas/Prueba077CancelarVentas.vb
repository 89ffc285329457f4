Imports Xunit

''' <summary>
''' 077's sale cancellation from its menu item, on sales made as the till makes them (PruebaVentas).
''' </summary>
Public Class Prueba077CancelarVentas
    ''' <summary>Raises a grid's CellClick on a cell, as a click on it does.</summary>
    Private Shared Sub ClicEnCelda(dgv As DataGridView, columna As Integer, renglon As Integer)
        dgv.CurrentCell = dgv.Rows(renglon).Cells(columna)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(columna, renglon)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ventas > Cancelar ventas: a till's sales of the day are found; a sale's lines and its payment
    ''' forms are shown; a sale is cancelled once confirmed, and cancelling it again is refused.
    ''' </summary>
    <Fact>
    Public Sub CancelaUnaVentaDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            PruebaVentas.Consulta("DELETE FROM VentasE WHERE Almacen = 1 AND Caja = 6")
            PruebaVentas.Consulta("INSERT IGNORE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 6, 'CAJA 6')")
            Dim A = PruebaVentas.Venta(6, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 200D, "04", 100D})
            Dim B = PruebaVentas.Venta(6, {"P3", 1D, 80D}, {"01", 80D})
            ' Warehouse 1 with its national currency, which the screen's currencies start from.
            PruebaExistencias.Sucursal(1, "MATRIZ")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "VenCancelarVentas")
            CType(Prueba046Catalogos.Caja(f, "chbSeleccionarCaja"), CheckBox).Checked = True
            CType(Prueba046Catalogos.Caja(f, "cmbCajas"), ComboBox).SelectedValue = 6
            CType(Prueba046Catalogos.Caja(f, "chbIncluirFechas"), CheckBox).Checked = True
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim ventas = CType(Prueba046Catalogos.Caja(f, "dgvVentas"), DataGridView)
            Assert.Equal({B, A}, ventas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray())

            ' The lines of A, and how A was paid.
            ClicEnCelda(ventas, 21, 1)
            Dim articulos = CType(Prueba046Catalogos.Caja(f, "dgvArticulos"), DataGridView)
            Assert.Equal("P1,P2", String.Join(",", articulos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value))))
            Dim formas As Integer = -1
            Prueba046Catalogos.CuandoAbra("frmFormasDePago", Sub(d)
                                                               formas = CType(Prueba046Catalogos.Caja(d, "dgvPagos"), DataGridView).Rows.Count
                                                               d.Close()
                                                           End Sub)
            ClicEnCelda(ventas, 11, 1)
            Assert.Equal(2, formas)

            ' Cancel B, confirmed; a second time is refused.
            contestador.Respuesta = DialogResult.Yes
            ClicEnCelda(ventas, 23, 0)
            Assert.Contains("La venta [" & B & "] será cancelada", contestador.Mensajes(contestador.Mensajes.Count - 2))
            Assert.Contains("ha sido cancelada", contestador.Mensajes.Last())
            Assert.Equal(1L, Convert.ToInt64(PruebaVentas.Consulta("SELECT OperacionCancelada FROM VentasE WHERE IdVentaE = @v", B)(0)))
            Assert.Equal(0L, Convert.ToInt64(PruebaVentas.Consulta("SELECT OperacionCancelada FROM VentasE WHERE IdVentaE = @v", A)(0)))
            Assert.True(CBool(ventas.Rows(0).Cells(20).Value))
            ClicEnCelda(ventas, 23, 0)
            Assert.Contains("El registro ya esta cancelado", contestador.Mensajes.Last())
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Cancelar ventas, the Cliente button: the customer search (016's frmBuscar) left with
    ''' Esc gives the screen back, and the button opens the search again.
    ''' </summary>
    <Fact>
    Public Sub EscEnLaBusquedaDeClienteDevuelveLaPantalla()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "VenCancelarVentas")
            Dim cliente = CType(Prueba046Catalogos.Caja(f, "btnBuscarCliente"), Button)
            Dim busquedas As Integer = 0
            For vez As Integer = 1 To 2
                Prueba046Catalogos.CuandoAbra("frmBuscar", Sub(d)
                                                              busquedas += 1
                                                              Prueba056Caja.Teclear(d, Nothing, ChrW(27))
                                                          End Sub)
                cliente.PerformClick()
                Application.DoEvents()
            Next
            Assert.Equal(2, busquedas)
            Assert.True(f.Enabled)
            mdi.Dispose()
        End Using
    End Sub
End Class
