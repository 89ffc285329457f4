' Builds a customer's credit sales, payment calendar and payments through clsMantOpCaja and
' clsMantPagos, then checks the statement screen. It covers the rows, colours and running balance,
' the Articulos and Imprimir actions, and the sums toggled by double-click. It also checks that
' the catalogue refuses to delete that customer. VentaACredito and Abono are Friend Shared, so
' other test classes can create the same data, and each of their calls goes to the database in
' Base on Servidor. A second test sells a product with VAT at the till through Prueba056Caja's
' helpers and checks the prices the statement shows.
Imports Xunit

''' <summary>
''' Terceros > Clientes > Estado de cuenta (091): a customer's credit sales and the payments made to
''' them, written through the procedures the till and the payment capture call (042 clsMantOpCaja,
''' clsMantPagos), listed with the instalments of their payment calendars and their running balance;
''' a sale's products open from its row; such a customer cannot be deleted.
''' </summary>
Public Class Prueba091EstadoDeCuenta
    ''' <summary>
    ''' Taken from the AVI_BASEDEDATOS environment variable, with a fixed name used when it is unset
    ''' or empty.
    ''' </summary>
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    Private Const Servidor As String = "SERVIDOR\INSTANCIA,1433"

    ''' <summary>A sale on credit (payment method PPD, form 99) of the amount, for the customer.</summary>
    Friend Shared Function VentaACredito(cliente As Integer, fecha As Date, monto As Decimal) As Integer
        ' Returns a reader whose row carries the new sale's IdVentaE. Each reader is read and
        ' closed before the next call is made.
        Dim lector = New clsALVIVIO.clsMantOpCaja().GrabarVenta(Base, Servidor, fecha, 1, 1, "MXN", 1D, "CAJERO1")
        lector.Read()
        Dim venta As Integer = CInt(lector("IdVentaE"))
        lector.Close()
        ' Only this call's effect is needed, putting the customer on the sale, so its reader is
        ' closed straight away.
        Call New clsALVIVIO.clsMantOpCaja().RegrabarClienteDeVenta(Base, Servidor, venta, cliente).Close()
        ' One product: two pieces at half the amount each.
        lector = New clsALVIVIO.clsMantOpCaja().ConsecutivoVentaDetalle(Base, Servidor, venta, "P1")
        lector.Read()
        Dim renglon As Integer = CInt(lector("IdVentaD"))
        lector.Close()
        ' The two unit amounts are monto / 2; for 1000 that is 500 and 500, totalling the sale.
        Call New clsALVIVIO.clsMantOpCaja().RegrabarVentaDetalle(Base, Servidor, venta, renglon, "TALADRO", 2D, "MXN", 1D, monto / 2, monto / 2, 0D, 1, Nothing, Nothing, Nothing).Close()
        ' Payment 0 for the full amount with PPD and form 99. Unlike Abono, it passes 0 for the
        ' last two amounts.
        Call New clsALVIVIO.clsMantPagos().GrabarPago(Base, Servidor, venta, 0, 1, 1, fecha, "PPD", "99", "MXN", 1D, monto, monto, 0D, 0D).Close()
        Return venta
    End Function

    ''' <summary>A payment (abono) of the amount to a credit sale, in cash.</summary>
    Friend Shared Sub Abono(venta As Integer, abono As Integer, fecha As Date, monto As Decimal)
        ' The payment takes the caller's number, and all four amount arguments equal monto.
        Call New clsALVIVIO.clsMantPagos().GrabarPago(Base, Servidor, venta, abono, 1, 1, fecha, "PPD", "01", "MXN", 1D, monto, monto, monto, monto).Close()
    End Sub

    <Fact>
    Public Sub EstadoDeCuentaListaVentasACreditoYPagosDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            ' The next free customer number, which is 1 on an empty table.
            Dim cliente As Integer = CInt(Prueba096Clientes.Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
            Prueba096Clientes.Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, `Limite de credito`, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v0, 'CLIENTE A CREDITO', 5000, 'MEX', 'JAL', '039', 'CAJERO1', NOW())", cliente)
            ' Three days ago at 10:00, so the sales and payment are in the past. The instalments
            ' fall two days ago and twelve days ahead.
            Dim dia As Date = Today.AddDays(-3).AddHours(10)
            Dim primera = VentaACredito(cliente, dia, 1000D)
            ' Its payment calendar: two instalments of 500.
            Prueba096Clientes.Consulta("INSERT INTO CalendarioDePagos (IdVentaE, NumeroDePago, FechaDePago, Importe) VALUES (@v0, 1, @v1, 500), (@v0, 2, @v2, 500)", primera, dia.Date.AddDays(1), dia.Date.AddDays(15))
            Abono(primera, 1, dia.AddDays(1), 300D)
            Dim segunda = VentaACredito(cliente, dia.AddDays(2), 250D)
            ' Another customer's sale is not on this statement.
            VentaACredito(cliente + 1000, dia, 999D)

            Dim mdi = Prueba096Clientes.MenuPrincipal()
            Dim pantalla As Form = Prueba046Catalogos.Abrir(mdi, "TerCliEstadoDeCuenta")
            Assert.Equal("frmEstadoDeCuenta", pantalla.Name)
            Prueba046Catalogos.Caja(pantalla, "tbCliente").Text = CStr(cliente)
            CType(Prueba046Catalogos.Caja(pantalla, "btnProcesar"), Button).PerformClick()
            Application.DoEvents()

            Dim rejilla = CType(Prueba046Catalogos.Caja(pantalla, "dgvDetalle"), DataGridView)
            ' Each row as its type (cell 0), sale (cell 1), cells 9, 10 and 11, and the balance in
            ' cell 18 to two decimals.
            Dim filas = rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} {r.Cells(1).Value} {r.Cells(9).Value} {r.Cells(10).Value} {r.Cells(11).Value} {CDec(r.Cells(18).Value):0.00}").ToList()
            ' A is a sale, B an instalment and C a payment. The balance is 1000 after the first
            ' sale and stays 1000 on its first instalment. It becomes 1000 − 300 = 700 after the
            ' payment and 700 + 250 = 950 after the second sale. The second instalment, due
            ' latest, comes last.
            Assert.Equal({$"A {primera} 1000.00   1000.00", $"B {primera}  500.00  1000.00", $"C {primera}   300.00 700.00",
                          $"A {segunda} 250.00   950.00", $"B {primera}  500.00  950.00"}, filas)
            ' The first three rows are coloured by type: sale orange, instalment white, payment
            ' light green.
            Assert.Equal({Color.Orange, Color.White, Color.LightGreen}, rejilla.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) r.DefaultCellStyle.BackColor))
            ' The total debt equals the last balance, 950.
            Assert.Equal("950.00", Prueba046Catalogos.Caja(pantalla, "tbAdeudoTotal").Text)

            ' The Articulos button of a credit sale shows the sale with its products.
            Dim venta As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmVenta", Sub(f)
                                                          Dim productos = CType(Prueba046Catalogos.Caja(f, "dgvCaja"), DataGridView)
                                                          venta = Prueba046Catalogos.Caja(f, "txtNombreDelCliente").Text & "|" & Prueba046Catalogos.Caja(f, "txtTotalAPagar").Text & "|" &
                                                                  productos.Rows.Count & "|" & CStr(productos.Rows(0).Cells(2).Value)
                                                          f.Close()
                                                      End Sub)
            ' Column dgvArticulos of row 0, the first sale, opens frmVenta for that sale.
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(rejilla.Columns("dgvArticulos").Index, 0)})
            Assert.Equal("CLIENTE A CREDITO|$1,000.00|1|TALADRO", venta)

            ' Imprimir shows the statement's rows in the report viewer.
            Dim impreso As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmRptEstadoDeCuenta", Sub(v)
                                                                     impreso = PruebaReportes.Mostrado(v, "EDC")
                                                                     v.Close()
                                                                 End Sub)
            CType(Prueba046Catalogos.Caja(pantalla, "btnImprimir"), Button).PerformClick()
            ' One report line per statement row, five in all.
            Assert.Equal(5, impreso.Length)
            Assert.StartsWith($"A|{primera}|", impreso(0))
            Assert.Empty(contestador.Mensajes)

            ' Procesar again shows the statement once; the sale double-clicked into the sums leaves
            ' them at a second double-click, also after the grid is sorted.
            CType(Prueba046Catalogos.Caja(pantalla, "btnProcesar"), Button).PerformClick()
            ' Still five rows, so a second Procesar does not add to the grid.
            Assert.Equal(5, rejilla.Rows.Count)
            ' The first sale's A row is looked up on every double-click because sorting moves it.
            Dim DobleClic = Sub() GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla,
                                {New DataGridViewCellEventArgs(3, rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "A" AndAlso CInt(r.Cells(1).Value) = primera).Index)})
            DobleClic()
            ' The first double-click adds the 1000 sale to the credit sum.
            Assert.Equal("1,000.00", Prueba046Catalogos.Caja(pantalla, "tbSCredito").Text)
            rejilla.Sort(rejilla.Columns(18), System.ComponentModel.ListSortDirection.Descending)
            DobleClic()
            ' The second double-click on the same sale takes it out again, even after sorting:
            ' 1000 − 1000 = 0.
            Assert.Equal("0.00", Prueba046Catalogos.Caja(pantalla, "tbSCredito").Text)

            ' A customer with sales is kept: the catalogue's Borrar is refused with its message.
            Dim catalogo As Form = Prueba046Catalogos.Abrir(mdi, "TerCliCatalogo")
            Prueba046Catalogos.Caja(catalogo, "tbBuscar").Text = CStr(cliente)
            CType(Prueba046Catalogos.Caja(catalogo, "btnBuscar"), Button).PerformClick()
            contestador.Respuesta = DialogResult.Yes
            ' Borrar opens the customer form, and its Aceptar is clicked before the refusal
            ' message comes.
            Prueba046Catalogos.CuandoAbra("frmCliente", Sub(f)
                                                            CType(Prueba046Catalogos.Caja(f, "btnAceptar"), Button).PerformClick()
                                                            f.Close()
                                                        End Sub)
            CType(Prueba046Catalogos.Caja(catalogo, "btnBorrar"), Button).PerformClick()
            Assert.Contains("ya tiene relacion con otras tablas", contestador.Mensajes.Last())
            ' The customer's row is still in the table.
            Assert.NotNull(Prueba096Clientes.Consulta("SELECT Nombre FROM AVI023CLI WHERE Cliente = @v0", cliente))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A product at 116.00 with its 16% VAT sold on credit at the till: the statement's Articulos
    ''' shows its line's price and amount without the VAT and with it.
    ''' </summary>
    <Fact>
    Public Sub LosArticulosDeUnaVentaMuestranSusPreciosSinYConIVA()
        ' Built from the clock's ticks, so each run uses new product codes.
        Dim prefijo As String = "EC" & (Now.Ticks Mod 100000000)
        Prueba056Caja.NuevosProductosConIVAYKit(prefijo)
        Dim cliente = Prueba056Caja.ClienteACredito()
        Using contestador As New ContestadorDeMensajes
            Prueba056Caja.ConDosProductosCapturados(contestador,
                Sub(uc, nada, a, b)
                    Prueba056Caja.Capturar(uc, prefijo & "I", "1")
                    ' Waits until the line's taxes add up to 16, which is 16% of the 100.00 base
                    ' of a 116.00 price.
                    Prueba056Caja.Esperar("SELECT SUM(i.Importe) * 1E0 FROM VentasDImpuestos i JOIN VentasD d ON d.IdVentaD = i.IdVentaD WHERE d.Producto = @v", prefijo & "I", "16")
                    Prueba056Caja.Teclear(Prueba046Catalogos.Caja(uc, "tbCliente"), CStr(cliente))
                    Prueba056Caja.PagarACredito(uc)
                    ' The statement is opened from the last main menu among the open forms.
                    Dim pantalla = Prueba046Catalogos.Abrir(Application.OpenForms.OfType(Of ALVIVIO.mdiMenuPrincipal).Last(), "TerCliEstadoDeCuenta")
                    Sesion.Escribir(Prueba046Catalogos.Caja(pantalla, "tbCliente"), CStr(cliente))
                    CType(Prueba046Catalogos.Caja(pantalla, "btnProcesar"), Button).PerformClick()
                    Application.DoEvents()
                    Dim rejilla = CType(Prueba046Catalogos.Caja(pantalla, "dgvDetalle"), DataGridView)
                    Dim precios As String = Nothing
                    Prueba046Catalogos.CuandoAbra("frmVenta", Sub(f)
                                                                  Dim fila = CType(Prueba046Catalogos.Caja(f, "dgvCaja"), DataGridView).Rows(0)
                                                                  ' Cells 5 to 8 of the first product line.
                                                                  precios = String.Join(" ", {5, 6, 7, 8}.Select(Function(c) fila.Cells(c).Value))
                                                                  f.Close()
                                                              End Sub)
                    GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(rejilla.Columns("dgvArticulos").Index, 0)})
                    ' The four cells show 100.00 and 116.00 = 100 × 1.16 twice; with one unit
                    ' sold, the amount equals the price.
                    Assert.Equal("$100.00 $116.00 $100.00 $116.00", precios)
                End Sub, capturar:=False)
        End Using
    End Sub
End Class
