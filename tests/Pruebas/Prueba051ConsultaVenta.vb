' Tests the sale viewer on a sale built with the PruebaVentas helpers and moved onto a known
' customer, calling ConsultaVenta with the session globals read by reflection. Each check runs
' inside a CuandoAbra callback registered before the call opens the form. The callback copies
' text, grid lines and the grid colour into locals and closes the form, and the assertions after
' the call read those locals. A second call follows after the sale is marked cancelled.
' ContestadorDeMensajes collects every message box, and the test requires none.
Imports Xunit

''' <summary>
''' 051's sale viewer opened as 065's credit notes open it (clsConsultaVenta.ConsultaVenta, with the
''' session's server, database, warehouse, data set and user), on a sale made as the till makes it
''' (PruebaVentas). The viewer has no menu item of its own.
''' </summary>
Public Class Prueba051ConsultaVenta

    ''' <summary>
    ''' The viewer shows the sale's header, customer, amount and lines, marks the line asked for,
    ''' opens 061's payment breakdown, and shows a cancelled sale as such.
    ''' </summary>
    <Fact>
    Public Sub MuestraUnaVentaConSusRenglonesYPagos()
        Using contestador As New ContestadorDeMensajes
            PruebaVentas.Consulta("INSERT IGNORE INTO AVI023CLI (Cliente, Nombre) VALUES (9051, 'FERRETERIA EL CLAVO')")
            ' Lines P1 2 × 50 = 100 and P2 1 × 150 = 150 give the 250.00 and "P1:100.00,P2:150.00"
            ' asserted below; the two payment entries (01 and 04) account for the two rows
            ' expected in the payments breakdown.
            Dim IdVentaE = PruebaVentas.Venta(4, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 200D, "04", 100D})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = 9051 WHERE IdVentaE = @v", IdVentaE)
            ' MAX picks the last line written for the sale; it is passed as the line to mark,
            ' which the viewer is expected to show with the LawnGreen colour.
            Dim IdVentaD = CInt(PruebaVentas.Consulta("SELECT MAX(IdVentaD) FROM VentasD WHERE IdVentaE = @v", IdVentaE)(0))
            PruebaExistencias.Sucursal(1, "MATRIZ")
            Dim mdi = Sesion.Iniciar()
            Dim Globales = Sesion.Modulo("mdlDefinicionesGlobales")
            ' Globals are read on every call, so both consultations use the session that
            ' Sesion.Iniciar set up just above.
            Dim Consultar = Sub(venta As Integer, renglon As Integer)
                                Call New clsConsVenta.clsConsultaVenta().ConsultaVenta(Globales.GetField("gServer").GetValue(Nothing), Globales.GetField("gBaseDeDatos").GetValue(Nothing),
                                    Globales.GetField("gAlmacen").GetValue(Nothing), Globales.GetField("dsDGyCP").GetValue(Nothing), venta, Globales.GetField("gUsuario").GetValue(Nothing), renglon)
                            End Sub

            Dim visto As New Dictionary(Of String, String)
            Dim lineas As String = Nothing
            Dim marcada As Color
            ' -1 makes the assertion of 2 fail if the payments form never opens.
            Dim formas As Integer = -1
            Prueba046Catalogos.CuandoAbra("frmConsultaVenta", Sub(f)
                                                                For Each caja In {"tbOperacion", "tbCaja", "tbIdVentaE", "btnCliente", "tbClienteNombre", "tbValorVentaMN", "btnVoC", "tbMoneda"}
                                                                    visto(caja) = Prueba046Catalogos.Caja(f, caja).Text
                                                                Next
                                                                Dim dgv = CType(Prueba046Catalogos.Caja(f, "dgvArticulos"), DataGridView)
                                                                ' Cell 3 holds the product code and cell 10 the line
                                                                ' amount, as the expected string below shows.
                                                                lineas = String.Join(",", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value) & ":" & CStr(r.Cells(10).Value)))
                                                                marcada = dgv.BackgroundColor
                                                                ' Registered before the click so the payments form
                                                                ' is caught as soon as the button opens it.
                                                                Prueba046Catalogos.CuandoAbra("frmFormasDePago", Sub(d)
                                                                                                                   formas = CType(Prueba046Catalogos.Caja(d, "dgvPagos"), DataGridView).Rows.Count
                                                                                                                   d.Close()
                                                                                                               End Sub)
                                                                CType(Prueba046Catalogos.Caja(f, "btnFormaDePago"), Button).PerformClick()
                                                                ' Closing the form lets Consultar return, so the
                                                                ' assertions only run once every value has been
                                                                ' captured.
                                                                f.Close()
                                                            End Sub)
            Consultar(IdVentaE, IdVentaD)
            ' The id is zero-padded to eight digits; for example, 123 shows as "00000123".
            Assert.Equal(Format(IdVentaE, "00000000"), visto("tbIdVentaE"))
            Assert.Equal("004", visto("tbCaja"))
            Assert.Equal("9051", visto("btnCliente"))
            Assert.Equal("FERRETERIA EL CLAVO", visto("tbClienteNombre"))
            Assert.Equal("250.00", visto("tbValorVentaMN"))
            Assert.Equal("VIGENTE", visto("btnVoC"))
            Assert.Equal("P1:100.00,P2:150.00", lineas)
            Assert.Equal(Color.LawnGreen, marcada)
            Assert.Equal(2, formas)

            ' Cancelled, it shows as such.
            PruebaVentas.Consulta("UPDATE VentasE SET OperacionCancelada = TRUE WHERE IdVentaE = @v", IdVentaE)
            ' The dictionary is reused, and only btnVoC is overwritten for the cancelled case.
            Prueba046Catalogos.CuandoAbra("frmConsultaVenta", Sub(f)
                                                                visto("btnVoC") = Prueba046Catalogos.Caja(f, "btnVoC").Text
                                                                f.Close()
                                                            End Sub)
            Consultar(IdVentaE, 0)
            Assert.Equal("CANCELADO", visto("btnVoC"))
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
