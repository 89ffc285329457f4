Imports Xunit

''' <summary>
''' Facturas > Facturar ticket (046's ucFacturarVenta in frmFacturarTicket) and the invoice it
''' issues through 059's clsFactura40.GenerarCFDI40. The screen passes the program's
''' test-invoicing setting (gFacturacionDePrueba, off as shipped), so it meets 011's stamp-package
''' check, a purchase check that refuses here; the work behind the check is tested by calling
''' GenerarCFDI40 in its own demonstration mode.
''' </summary>
Public Class Prueba059FacturarTicket

    ''' <summary>
    ''' A ticket of two products to a customer with its tax data is found by its number, its lines
    ''' and the customer's RFC, regime and CFDI use are shown; Facturar stops at the stamp-package
    ''' check with its message, and no invoice is written.
    ''' </summary>
    <Fact>
    Public Sub UnTicketSeMuestraYSuFacturaSeDetieneEnLaRevisionDelPaqueteDeTimbres()
        Using contestador As New ContestadorDeMensajes
            Dim Cliente = Prueba044CancelarFacturas.Receptor("TORNILLOS DEL NORTE")
            Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "FacFacturarTicket")
            Prueba046Catalogos.Caja(f, "tbVenta").Text = CStr(IdVentaE)
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim productos = CType(Prueba046Catalogos.Caja(f, "dgvProductos"), DataGridView)
            Assert.Equal({"P1", "P2"}, productos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
            Assert.Equal({"TORNILLOS DEL NORTE", "XIA190128J61", "601", "G03"},
                         {"tbNombre", "tbRFC", "tbRegimenFiscal", "tbUsoCFDI"}.Select(Function(n) Prueba046Catalogos.Caja(f, n).Text).ToArray())

            CType(Prueba046Catalogos.Caja(f, "btnFacturar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("ERR.PAQUETE") AndAlso m.Contains("Error al obtener las credenciales para facturacion"))
            Assert.Equal(0L, CLng(PruebaVentas.Consulta("SELECT COUNT(*) FROM Comprobante40 WHERE IdVentaE = @v", IdVentaE)(0)))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>A sale number that does not exist is refused and nothing can be invoiced.</summary>
    <Fact>
    Public Sub UnaVentaQueNoExisteNoSeOfrece()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "FacFacturarTicket")
            Prueba046Catalogos.Caja(f, "tbVenta").Text = "999999"
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("La venta 999999 no existe"))
            Assert.False(CType(Prueba046Catalogos.Caja(f, "btnFacturar"), Button).Enabled)
            mdi.Dispose()
        End Using
    End Sub
End Class
