' Tests the accounts-receivable control outside the program. It first writes a customer, two
' credit sales with their instalment calendars, and one payment. It then hosts ucCXCobrar in a
' plain form, assigns its server, database, general data, warehouse and user, calls
' InicializarControl, shows the form and searches by customer number. The credits grid and balance
' are checked against the written data. Clicks on the Pagar column, raised through the protected
' OnCellClick, open the instalments dialog twice: once to read instalments and products, and once
' to leave an instalment's payment capture with Escape and confirm that nothing changed.
Imports System.Reflection
Imports Xunit

''' <summary>
''' 097's accounts receivable, which nothing in the program opens: ucCXCobrar, hosted and set up as a
''' caller would, lists a customer's credit sales written by the test with what was paid on them; its
''' Pagar button opens ucAbonosYProductos in frmAbonosYProductos with the credit's instalments, the
''' payment made and the sale's products.
''' </summary>
Public Class Prueba097CuentasPorCobrar
    ''' <summary>
    ''' Same database choice as Prueba096Clientes, so the control and Consulta work on the same
    ''' data.
    ''' </summary>
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    ''' <summary>
    ''' Passed both to the control and to the general-data load, so the two receive the same server
    ''' value.
    ''' </summary>
    Private Const Servidor As String = "SERVIDOR\INSTANCIA,1433"

    <Fact>
    Public Sub ListaLasCuentasDelClienteYSusAbonosYProductos()
        Using contestador As New ContestadorDeMensajes
            ' The next free key, or 1 on an empty table, so the grid shows only this test's
            ' credits.
            Dim cliente As Integer = CInt(Prueba096Clientes.Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
            Prueba096Clientes.Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, `Limite de credito`, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v0, 'CLIENTE CXC', 5000, 'MEX', 'JAL', '039', 'CAJERO1', NOW())", cliente)
            ' Ten days back at 09:00; the first sale and its paid instalment are dated from here.
            Dim dia As Date = Today.AddDays(-10).AddHours(9)
            Dim primera = Prueba091EstadoDeCuenta.VentaACredito(cliente, dia, 1000D)
            ' The instalments add up to the sale: 400 + 600 = 1000. The first falls due five days
            ' after the sale and the second twenty days from today.
            Prueba096Clientes.Consulta("INSERT INTO CalendarioDePagos (IdVentaE, NumeroDePago, FechaDePago, Importe) VALUES (@v0, 1, @v1, 400), (@v0, 2, @v2, 600)", primera, dia.Date.AddDays(5), Today.AddDays(20))
            ' Pays instalment 1 in full, so the first credit shows 400 paid.
            Prueba091EstadoDeCuenta.Abono(primera, 1, dia.AddDays(5), 400D)
            Dim segunda = Prueba091EstadoDeCuenta.VentaACredito(cliente, dia.AddDays(1), 300D)
            ' The second sale's single instalment of 300 is left unpaid.
            Prueba096Clientes.Consulta("INSERT INTO CalendarioDePagos (IdVentaE, NumeroDePago, FechaDePago, Importe) VALUES (@v0, 1, @v1, 300)", segunda, Today.AddDays(5))

            ' No customer or period saved from an earlier search (the control restores them on loading).
            SaveSetting("AVI7", "CXC", "CLI", "0")
            SaveSetting("AVI7", "CXC", "IncFec", "False")
            Dim uc As New zenteTec.ucCXCobrar
            uc.Servidor = Servidor
            uc.BaseDeDatos = Base
            ' Loaded from the same database and server before InicializarControl, which is called
            ' only after every property below is assigned.
            uc.DGyCP = New clsALVIVIO.clsMantGenerales().DSDatosGeneralesYCombosDeProductos(Base, Servidor)
            uc.Almacen = 1
            uc.Usuario = "CAJERO1"
            uc.InicializarControl()
            Dim f As New Form With {.Size = New Size(1200, 700)}
            uc.Dock = DockStyle.Fill
            f.Controls.Add(uc)
            f.Show()
            ' Lets the form's load, and the control's restoring of the saved search, finish before
            ' the customer is typed.
            Application.DoEvents()
            Prueba046Catalogos.Caja(uc, "tbCliente").Text = CStr(cliente)
            CType(Prueba046Catalogos.Caja(uc, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()

            Dim cuentas = CType(Prueba046Catalogos.Caja(uc, "dgvCreditosPorCobrar"), DataGridView)
            ' Cells 0, 4, 9, 10 and 14 hold the sale, the customer's name, the amount, the number
            ' of instalments and what has been paid.
            Dim filas = cuentas.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} {r.Cells(4).Value} {CDec(r.Cells(9).Value):0.00} {r.Cells(10).Value} {CDec(r.Cells(14).Value):0.00}").ToList()
            Assert.Equal({$"{primera} CLIENTE CXC 1000.00 2 400.00", $"{segunda} CLIENTE CXC 300.00 1 0.00"}, filas)
            ' Balance (1000 − 400) + (300 − 0) = 900.
            Assert.Equal("900.00", Prueba046Catalogos.Caja(uc, "tbSaldoMN").Text)

            Dim abonos As String() = Nothing, productos As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmAbonosYProductos",
                Sub(d)
                    abonos = CType(Prueba046Catalogos.Caja(d, "dgvDetalleDeAbonos"), DataGridView).Rows.Cast(Of DataGridViewRow).
                        Select(Function(r) $"{r.Cells(0).Value} {r.Cells(1).Value} {CDec(r.Cells(2).Value):0.00} {CDec(r.Cells(4).Value):0.00}").ToArray()
                    productos = CType(Prueba046Catalogos.Caja(d, "dgvProductos"), DataGridView).Rows.Cast(Of DataGridViewRow).
                        Select(Function(r) $"{r.Cells(0).Value} {r.Cells(1).Value} {r.Cells(3).Value} {r.Cells(6).Value}").ToArray()
                    d.Close()
                End Sub)
            ' Column 17 of row 0 is the Pagar button of the first credit; the reflected click
            ' opens frmAbonosYProductos, whose callback reads the grids and closes it.
            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cuentas, {New DataGridViewCellEventArgs(17, 0)})
            Application.DoEvents()
            ' Instalment 1 shows 400 paid of 400, and instalment 2 shows 0 paid of 600.
            Assert.Equal({$"1 {Format(dia.Date.AddDays(5), "yyyy-MM-dd")} 400.00 400.00", $"2 {Format(Today.AddDays(20), "yyyy-MM-dd")} 600.00 0.00"}, abonos)
            Assert.Equal({"001 P1 2.000 $1,000.00"}, productos)

            ' The capture of the unpaid instalment, left with Escape, comes back to the instalments as
            ' they were.
            Dim fallo As Exception = Nothing, despues As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmAbonosYProductos",
                Sub(d)
                    Dim detalle = CType(Prueba046Catalogos.Caja(d, "dgvDetalleDeAbonos"), DataGridView)
                    ' An exception inside the dialog's callback is kept and checked after the
                    ' dialog closes, so a failure still reaches the assertions.
                    Try
                        ' Registered before the click that opens the capture: it types nothing and
                        ' then Escape, leaving without a payment.
                        Prueba046Catalogos.CuandoAbra("frmCapturaDePagos", Sub(p) Sesion.Escribir(Prueba046Catalogos.Caja(p, "UcCapturaDePagos1"), "", ChrW(27)))
                        ' Row 1 is the unpaid second instalment; column 7 opens its payment
                        ' capture.
                        Prueba068DevolucionesAProveedor.Clic(detalle, 1, 7)
                        despues = detalle.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} {r.Cells(1).Value} {CDec(r.Cells(2).Value):0.00} {CDec(r.Cells(4).Value):0.00}").ToArray()
                    Catch ex As Exception
                        fallo = ex
                    End Try
                    d.Close()
                End Sub)
            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cuentas, {New DataGridViewCellEventArgs(17, 0)})
            Application.DoEvents()
            Assert.Null(fallo)
            ' The instalments read after Escape must equal those read on the first opening.
            Assert.Equal(abonos, despues)
            ' No message box of any kind appeared during the whole test.
            Assert.Empty(contestador.Mensajes)
            f.Dispose()
        End Using
    End Sub
End Class
