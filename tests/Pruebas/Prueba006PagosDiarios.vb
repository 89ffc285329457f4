Imports Xunit

''' <summary>
''' Terceros > Proveedores > Pagos diarios (006 ucCXPDiaria in frmCXPDiarios): the instalments of
''' the chosen day, from a purchase on credit whose first instalment was paid through the call the
''' payment capture makes (clsMantPagos.GrabarPagoAProveedor).
''' </summary>
Public Class Prueba006PagosDiarios
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    Private Shared Function Renglon(matriz As DataGridView, IdCompraE As Integer, Abono As Integer) As DataGridViewRow
        Return matriz.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CInt(r.Cells("Compra").Value) = IdCompraE AndAlso CInt(r.Cells("Abono").Value) = Abono)
    End Function

    ''' <summary>
    ''' Today shows the instalment paid today with what was paid; the day the second instalment falls
    ''' due shows it still owed, and not the one already paid.
    ''' </summary>
    <Fact>
    Public Sub ElDiaMuestraLoPagadoYLoQueVence()
        Dim IdCompraE = Prueba052CuentasPorPagar.CompraACredito("PROVEEDOR DIARIO " & Now.Ticks, 800D, 2)
        Dim dr = New clsALVIVIO.clsMantPagos().GrabarPagoAProveedor(Base, "SERVIDOR\INSTANCIA,1433", IdCompraE, 1, 1, Now, "PUE", "01", "MXN", 1D, 400D, 400D, 400D)
        dr.Read()
        Assert.Equal("OK", dr("Resultado"))
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProPagosDiarios")
            Assert.Equal("frmCXPDiarios", f.Name)
            Dim matriz = CType(Prueba046Catalogos.Caja(f, "dgvMatrizCXP"), DataGridView)
            Dim pagado = Renglon(matriz, IdCompraE, 1)
            Assert.NotNull(pagado)
            Assert.Equal(400D, CDec(pagado.Cells("Pagado").Value))
            Assert.Equal(0D, CDec(pagado.Cells("Saldo").Value))
            Assert.Null(Renglon(matriz, IdCompraE, 2))

            CType(Prueba046Catalogos.Caja(f, "dtpFechaActual"), DateTimePicker).Value = Today.AddDays(15)
            Application.DoEvents()
            Assert.Equal(400D, CDec(Renglon(matriz, IdCompraE, 2).Cells("Saldo").Value))
            Assert.Null(Renglon(matriz, IdCompraE, 1))
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
