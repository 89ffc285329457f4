Imports Xunit

''' <summary>
''' The screens that work on sales already made (issue 18: the sale viewer and its payment
''' breakdown, reprints, cancellations, exchanges, the cash cut). The till does not run here: each
''' sale is written through the same 042 procedures the till's code calls (clsMantOpCaja,
''' clsMantPagos), on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class PruebaVentas
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    Private Const Servidor As String = "SERVIDOR\INSTANCIA,1433"


    ''' <summary>
    ''' A sale of till caja made now, as the till records it: the header (GrabarVenta), each line
    ''' (ConsecutivoVentaDetalle, then RegrabarVentaDetalle with quantity and price; lineas holds
    ''' product, quantity, price in turn) and one payment row per form (GrabarPago; pagos holds form,
    ''' amount in turn). Returns IdVentaE.
    ''' </summary>
    Friend Shared Function Venta(caja As Integer, lineas() As Object, pagos() As Object) As Integer
        Dim OpCaja As New clsALVIVIO.clsMantOpCaja
        Dim IdVentaE As Integer
        Dim total As Decimal = 0
        Using dr = OpCaja.GrabarVenta(Base, Servidor, Now, 1, caja, "MXN", 1D, "CAJERO1")
            dr.Read()
            IdVentaE = CInt(dr("IdVentaE"))
        End Using
        For i As Integer = 0 To lineas.Length - 1 Step 3
            Dim IdVentaD As Integer
            Using dr = OpCaja.ConsecutivoVentaDetalle(Base, Servidor, IdVentaE, CStr(lineas(i)))
                dr.Read()
                IdVentaD = CInt(dr("IdVentaD"))
            End Using
            OpCaja.RegrabarVentaDetalle(Base, Servidor, IdVentaE, IdVentaD, "PRODUCTO " & CStr(lineas(i)), CDec(lineas(i + 1)), "MXN", 1D,
                                        CDec(lineas(i + 2)), CDec(lineas(i + 2)), 0D, 1, "", 0, 0).Close()
            total += CDec(lineas(i + 1)) * CDec(lineas(i + 2))
        Next
        For i As Integer = 0 To pagos.Length - 1 Step 2
            Call New clsALVIVIO.clsMantPagos().GrabarPago(Base, Servidor, IdVentaE, 0, 1, caja, Now, "PUE", CStr(pagos(i)), "MXN", 1D,
                                                          total, total, CDec(pagos(i + 1)), CDec(pagos(i + 1)), "OP" & i).Close()
        Next
        Return IdVentaE
    End Function

    ''' <summary>
    ''' 061's breakdown in its host frmFormasDePago, opened as 051's viewer opens it: each payment
    ''' form of the sale is a line, and the paid total and change are worked out from them.
    ''' </summary>
    <Fact>
    Public Sub DesgloseDeFormasDePagoDeUnaVenta()
        Using contestador As New ContestadorDeMensajes
            Dim IdVentaE = Venta(7, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 200D, "04", 100D})
            Using f As New valbeLia.frmFormasDePago
                f.UcConsultaFDPAbonoVenta1.Servidor = Servidor
                f.UcConsultaFDPAbonoVenta1.BaseDeDatos = Base
                f.UcConsultaFDPAbonoVenta1.IdVentaE = IdVentaE
                f.UcConsultaFDPAbonoVenta1.IdAbonoE = 0
                f.UcConsultaFDPAbonoVenta1.MonedaNacional = "MXN"
                f.UcConsultaFDPAbonoVenta1.MonedaVenta = "MXN"
                f.UcConsultaFDPAbonoVenta1.InicializarControl()
                f.Show()
                Application.DoEvents()
                Dim dgv = CType(Prueba046Catalogos.Caja(f, "dgvPagos"), DataGridView)
                Assert.Equal({"01", "04"}, dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).ToArray())
                Assert.Equal("200.00", CStr(dgv.Rows(0).Cells(9).Value))
                Assert.Equal("250.00", Prueba046Catalogos.Caja(f, "tbMontoMN").Text)
                Assert.Equal("300.00", Prueba046Catalogos.Caja(f, "tbPagadoMN").Text)
                Assert.Equal("50.00", Prueba046Catalogos.Caja(f, "tbCambioMN").Text)
                ' Both currencies are the same: the sale-currency amounts stay hidden.
                Assert.False(Prueba046Catalogos.Caja(f, "tbPagado").Visible)
            End Using
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

End Class
