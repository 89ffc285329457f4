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
    ''' A sale of till caja made now, paid with the given payment forms and amounts, as the till
    ''' records it: header (GrabarVenta), then one payment row per form (GrabarPago). Returns IdVentaE.
    ''' </summary>
    Friend Shared Function Venta(caja As Integer, total As Decimal, ParamArray pagos() As Object) As Integer
        Dim IdVentaE As Integer
        Using dr = New clsALVIVIO.clsMantOpCaja().GrabarVenta(Base, Servidor, Now, 1, caja, "MXN", 1D, "CAJERO1")
            dr.Read()
            IdVentaE = CInt(dr("IdVentaE"))
        End Using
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
            Dim IdVentaE = Venta(7, 250D, "01", 200D, "04", 100D)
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
