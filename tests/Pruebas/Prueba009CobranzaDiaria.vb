Imports Xunit

''' <summary>
''' Terceros > Clientes > Cobranza diaria (009 ucCXCDiaria in frmCXCDiaria): a customer's credit sale
''' with its payment calendar shows in the day's matrix with what is owed, and a payment recorded
''' for it lowers that receivable.
''' </summary>
Public Class Prueba009CobranzaDiaria

    <Fact>
    Public Sub LaMatrizMuestraLoQueDebeElClienteYUnPagoLoBaja()
        Using contestador As New ContestadorDeMensajes
            Dim cliente As Integer = CInt(Prueba096Clientes.Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
            Prueba096Clientes.Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, `Limite de credito`, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v0, 'CLIENTE COBRANZA', 5000, 'MEX', 'JAL', '039', 'CAJERO1', NOW())", cliente)
            Dim dia As Date = Today.AddDays(-3).AddHours(10)
            Dim venta = Prueba091EstadoDeCuenta.VentaACredito(cliente, dia, 1000D)
            Prueba096Clientes.Consulta("INSERT INTO CalendarioDePagos (IdVentaE, NumeroDePago, FechaDePago, Importe) VALUES (@v0, 1, @v1, 500), (@v0, 2, @v2, 500)", venta, Today.AddDays(-1), Today.AddDays(15))
            Prueba091EstadoDeCuenta.Abono(venta, 1, dia.AddDays(1), 300D)

            Dim mdi = Prueba096Clientes.MenuPrincipal()
            Dim pantalla As Form = Prueba046Catalogos.Abrir(mdi, "TerCliCobranzaDiaria")
            Assert.Equal("frmCXCDiaria", pantalla.Name)
            Dim matriz = CType(Prueba046Catalogos.Caja(pantalla, "dgvMatrizCXC"), DataGridView)
            Dim Renglon = Function() matriz.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(2).Value) = venta)
            CType(Prueba046Catalogos.Caja(pantalla, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(700D, CDec(Renglon().Cells(13).Value))
            Assert.Equal("CLIENTE COBRANZA", Renglon().Cells(1).Value.ToString.Trim)
            ' The late instalment shows under its date, coloured as late.
            Dim tarde = Format(Today.AddDays(-1), "yyyy-MM-dd")
            Dim celda = Renglon().Cells.Cast(Of DataGridViewCell).First(Function(c) matriz.Columns(c.ColumnIndex).HeaderText = tarde)
            Assert.Equal(tarde, celda.Value.ToString)

            Prueba091EstadoDeCuenta.Abono(venta, 2, Now, 200D)
            CType(Prueba046Catalogos.Caja(pantalla, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(500D, CDec(Renglon().Cells(13).Value))
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
