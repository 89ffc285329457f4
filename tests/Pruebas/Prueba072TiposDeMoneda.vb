Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Terceros > Bancos > Tipos de moneda > Catálogo (072): the SAT currencies are listed, and the
''' exchange rate of the one picked is registered, changed and deleted through its editor, on the
''' MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba072TiposDeMoneda

    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The list finds the Swiss franc among the SAT currencies; a rate without its buying value is
    ''' refused; typed, it is registered for today; one the database refuses is reported as not saved
    ''' and leaves the editor open; Modificar brings it and saves the new selling value; Borrar,
    ''' confirmed, deletes it.
    ''' </summary>
    <Fact>
    Public Sub TipoDeCambioDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Consulta("DELETE FROM HistoricoMonedas WHERE Moneda = 'CHF'")
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "TerBanTDMCatalogo")
            Caja(lista, "tbBuscar").Text = "CHF"
            CType(Caja(lista, "btnBuscar"), Button).PerformClick()
            Dim dgv = CType(Caja(lista, "dgvMonedas"), DataGridView)
            Assert.Equal("CHF", CStr(dgv.Rows(0).Cells(0).Value))

            Dim rechazo As String = Nothing
            CuandoAbra("frmSATTipoDeMoneda", Sub(f)
                                                 Aceptar(f)
                                                 rechazo = contestador.Mensajes.LastOrDefault()
                                                 Caja(f, "tbValorCompra").Text = "20.10"
                                                 Caja(f, "tbValorVenta").Text = "20.50"
                                                 Aceptar(f)
                                             End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Contains("Debe especificar el valor de compra", rechazo)
            Assert.Contains("se registro correctamente", contestador.Mensajes.Last())
            Dim Fila = Function() Consulta("SELECT CONCAT(CAST(ValorDeCompra AS DECIMAL(9,2))), CONCAT(CAST(ValorDeVenta AS DECIMAL(9,2))), CONCAT(CAST(ValorPromedio AS DECIMAL(9,2))), Fecha = CURDATE() FROM HistoricoMonedas WHERE Moneda = 'CHF'")
            Assert.Equal({CObj("20.10"), "20.50", "20.30", 1}, Fila())

            ' A rate the database refuses is reported as not saved, and the editor stays open.
            Consulta("CREATE TRIGGER PruebaRechazo BEFORE INSERT ON HistoricoMonedas FOR EACH ROW SIGNAL SQLSTATE '45000'")
            Dim abierto As Boolean
            CuandoAbra("frmSATTipoDeMoneda", Sub(f)
                                                 Caja(f, "tbValorCompra").Text = "20.20"
                                                 Caja(f, "tbValorVenta").Text = "20.60"
                                                 Aceptar(f)
                                                 abierto = f.Visible
                                                 f.Close()
                                             End Sub)
            Try
                CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Finally
                Consulta("DROP TRIGGER PruebaRechazo")
            End Try
            Assert.Contains("error al grabar el tipo de cambio", contestador.Mensajes.Last())
            Assert.True(abierto)
            Assert.Equal({CObj("20.10"), "20.50", "20.30", 1}, Fila())

            Dim traida As String = Nothing
            CuandoAbra("frmSATTipoDeMoneda", Sub(f)
                                                 traida = Caja(f, "tbMoneda").Text & "|" & Caja(f, "tbValorCompra").Text
                                                 Caja(f, "tbValorVenta").Text = "21.00"
                                                 Aceptar(f)
                                                 f.Close()
                                             End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("CHF|20.10", traida)
            Assert.Equal({CObj("20.10"), "21.00", "20.55", 1}, Fila())

            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmSATTipoDeMoneda", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Fila())
            mdi.Dispose()
        End Using
    End Sub

End Class
