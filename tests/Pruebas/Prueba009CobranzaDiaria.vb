Imports System.Reflection
Imports Xunit

''' <summary>
''' Terceros > Clientes > Cobranza diaria (009 ucCXCDiaria in frmCXCDiaria): a customer's credit sale
''' with its payment calendar shows in the day's matrix with what its first unpaid instalment owes;
''' a click on the instalment's cell pays it through 050's capture, and the matrix and the day's
''' balances show the payment.
''' </summary>
Public Class Prueba009CobranzaDiaria

    ''' <summary>
    ''' A customer's credit sale of 1000 in two instalments of 500, with 300 paid on the first (late
    ''' since yesterday), and the day's collections open from the menu and searched.
    ''' </summary>
    Private Shared Function Abrir(ByRef venta As Integer, ByRef pantalla As Form) As ALVIVIO.mdiMenuPrincipal
        Dim cliente As Integer = CInt(Prueba096Clientes.Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
        Prueba096Clientes.Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, `Limite de credito`, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v0, 'CLIENTE COBRANZA', 5000, 'MEX', 'JAL', '039', 'CAJERO1', NOW())", cliente)
        Prueba096Clientes.Consulta("INSERT IGNORE INTO AVI022CAJ (Almacen, Caja, Descripcion) VALUES (1, 1, 'CAJA 1')")
        Dim dia As Date = Today.AddDays(-3).AddHours(10)
        venta = Prueba091EstadoDeCuenta.VentaACredito(cliente, dia, 1000D)
        Prueba096Clientes.Consulta("INSERT INTO CalendarioDePagos (IdVentaE, NumeroDePago, FechaDePago, Importe) VALUES (@v0, 1, @v1, 500), (@v0, 2, @v2, 500)", venta, Today.AddDays(-1), Today.AddDays(15))
        Prueba091EstadoDeCuenta.Abono(venta, 1, dia.AddDays(1), 300D)
        Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
        pantalla = Prueba046Catalogos.Abrir(mdi, "TerCliCobranzaDiaria")
        CType(Prueba046Catalogos.Caja(pantalla, "btnBuscar"), Button).PerformClick()
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>Clicks the matrix cell of the credit's late instalment, as the user does.</summary>
    Private Shared Sub PulsarLaParcialidadVencida(matriz As DataGridView, venta As Integer)
        Dim tarde = Format(Today.AddDays(-1), "yyyy-MM-dd")
        Dim celda = matriz.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(2).Value) = venta).Cells.Cast(Of DataGridViewCell).
            First(Function(c) matriz.Columns(c.ColumnIndex).HeaderText = tarde)
        Assert.Equal(tarde, celda.Value.ToString)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(matriz, {New DataGridViewCellEventArgs(celda.ColumnIndex, celda.RowIndex)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' In 050's capture: the 200 the instalment owes (or the pesos given) typed in vouchers on their
    ''' tab, and Registrar; gives whether Registrar was enabled.
    ''' </summary>
    Private Shared Function PagarEnVales(f As Form, Optional importe As String = "200.00") As Boolean
        Dim Pestañas = CType(Prueba046Catalogos.Caja(f, "tcFormasDePago"), TabControl)
        Pestañas.SelectedTab = Pestañas.TabPages("tpVales")
        Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbImporteEnVales"), importe)
        Sesion.Salir(Prueba046Catalogos.Caja(f, "tbImporteEnVales"))
        PagarEnVales = Prueba046Catalogos.Caja(f, "btnRegistrar").Enabled
        CType(Prueba046Catalogos.Caja(f, "btnRegistrar"), Button).PerformClick()
        f.Hide()
    End Function

    <Fact>
    Public Sub UnClicEnLaParcialidadLaCobraDesdeLaPantalla()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim venta As Integer, pantalla As Form = Nothing
            Dim mdi = Abrir(venta, pantalla)
            Assert.Equal("frmCXCDiaria", pantalla.Name)
            Dim matriz = CType(Prueba046Catalogos.Caja(pantalla, "dgvMatrizCXC"), DataGridView)
            Dim Renglon = Function() matriz.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(2).Value) = venta)
            Dim Retrasado = Function() CDec(Prueba046Catalogos.Caja(pantalla, "txtSXCR").Text.Replace("$", ""))
            Assert.Equal("CLIENTE COBRANZA", Renglon().Cells(1).Value.ToString.Trim)
            Assert.Equal(1, CInt(Renglon().Cells(9).Value))
            Assert.Equal(200D, CDec(Renglon().Cells(13).Value))
            Dim retrasadoAntes = Retrasado()

            ' Yes to "pay this instalment", the 200 it owes typed in vouchers on their tab, no printout.
            Dim habilitado As Boolean
            Prueba046Catalogos.CuandoAbra("frmCapturaDePagos", Sub(f) habilitado = PagarEnVales(f))
            Prueba046Catalogos.CuandoAbra("frmSeleccionDeImpresion", Sub(f) f.Close())
            PulsarLaParcialidadVencida(matriz, venta)

            Dim pago = Prueba096Clientes.Consulta("SELECT IdAbonoE, Pagado, FormaDePagoP, DATE(FechaPago) = CURDATE(), Caja FROM Pagos WHERE IdVentaE = @v0 AND IdAbonoE > 0 ORDER BY IdPagoE DESC", venta)
            Assert.True(habilitado)
            Assert.Equal({"1", "200.00", "08", "1", "1"}, pago.Select(Function(v) CStr(v)).ToArray())
            ' The second instalment is now the one to collect, and the day's late balance fell by 200.
            Assert.Equal(2, CInt(Renglon().Cells(9).Value))
            Assert.Equal(500D, CDec(Renglon().Cells(13).Value))
            Assert.Equal(retrasadoAntes - 200D, Retrasado())
            Assert.DoesNotContain(contestador.Mensajes, Function(m) Not m.Contains("PAGAR ABONO"))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The credit in dollars at 18: a card payment of the 200 dollars the instalment owes and 360
    ''' pesos in vouchers pay it; the vouchers count as 20 dollars and the card the 180 left.
    ''' </summary>
    <Fact>
    Public Sub LosValesDeUnAbonoEnDolaresCuentanAlTipoDeCambio()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim venta As Integer, pantalla As Form = Nothing
            Dim mdi = Abrir(venta, pantalla)
            Prueba096Clientes.Consulta("UPDATE VentasE SET Moneda = 'USD', TipoCambio = 18 WHERE IdVentaE = @v0", venta)
            Prueba096Clientes.Consulta("REPLACE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) VALUES ('USD', CURDATE(), 18, 18, 18)")
            CType(Prueba046Catalogos.Caja(pantalla, "btnBuscar"), Button).PerformClick()
            Prueba046Catalogos.CuandoAbra("frmCapturaDePagos",
                Sub(f)
                    Dim pestañas = CType(Prueba046Catalogos.Caja(f, "tcFormasDePago"), TabControl)
                    pestañas.SelectedTab = pestañas.TabPages("tpOtrasFormasDePago")
                    CType(Prueba046Catalogos.Caja(f, "cmbFormaDePago"), ComboBox).SelectedValue = "04"
                    CType(Prueba046Catalogos.Caja(f, "cmbMonedaD"), ComboBox).SelectedValue = "USD"
                    Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbNumeroDeDocumento"), "AUT9")
                    Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbValor"), "200")
                    CType(Prueba046Catalogos.Caja(f, "btnIngresarDocumento"), Button).PerformClick()
                    PagarEnVales(f, "360.00")
                End Sub)
            Prueba046Catalogos.CuandoAbra("frmSeleccionDeImpresion", Sub(f) f.Close())
            PulsarLaParcialidadVencida(CType(Prueba046Catalogos.Caja(pantalla, "dgvMatrizCXC"), DataGridView), venta)
            Assert.Equal("08 20.00 360.00,04 180.00 3240.00", CStr(Prueba096Clientes.Consulta("SELECT GROUP_CONCAT(CONCAT_WS(' ', FormaDePagoP, Pagado, PagadoMN) ORDER BY IdPagoE) FROM Pagos WHERE IdVentaE = @v0 AND IdAbonoE > 0 AND FormaDePagoP <> '01'", venta)(0)))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The ticket of a paid instalment, asked for on the print choice, goes to the caja's two ticket
    ''' printers, the thermal one and then the matrix one, each as the caja names it.
    ''' </summary>
    <Fact>
    Public Sub ElTicketDelAbonoVaALasDosImpresorasDeLaCaja()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim caja As Integer = CInt(Prueba096Clientes.Consulta("SELECT COALESCE(MAX(Caja), 0) + 1 FROM AVI022CAJ WHERE Almacen = 1")(0))
            Prueba096Clientes.Consulta("INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, ImpresoraTickets1, ITT58, ImpresoraTickets2, IMT80) VALUES (1, @v0, 'CAJA DE TICKETS', 'TERMICA', 1, 'MATRIZ', 1)", caja)
            Try
                Dim venta As Integer, pantalla As Form = Nothing
                Dim mdi = Abrir(venta, pantalla)
                CType(Prueba046Catalogos.Caja(pantalla, "cmbCaja"), ComboBox).SelectedValue = caja
                Prueba046Catalogos.CuandoAbra("frmCapturaDePagos", Sub(f) PagarEnVales(f))
                Prueba046Catalogos.CuandoAbra("frmSeleccionDeImpresion", Sub(f) CType(Prueba046Catalogos.Caja(f, "btnTicket"), Button).PerformClick())
                Dim Impresoras = CType(Type.GetType("CrystalDecisions.CrystalReports.Engine.ReportDocument, CrystalDecisions").GetProperty("Impresoras").GetValue(Nothing), List(Of String))
                Impresoras.Clear()
                PulsarLaParcialidadVencida(CType(Prueba046Catalogos.Caja(pantalla, "dgvMatrizCXC"), DataGridView), venta)

                Assert.Equal(CStr(caja), CStr(Prueba096Clientes.Consulta("SELECT Caja FROM Pagos WHERE IdVentaE = @v0 AND IdAbonoE > 0 ORDER BY IdPagoE DESC", venta)(0)))
                Assert.Equal({"TERMICA", "MATRIZ"}, Impresoras)
                Assert.DoesNotContain(contestador.Mensajes, Function(m) Not m.Contains("PAGAR ABONO"))
                mdi.Dispose()
            Finally
                Prueba096Clientes.Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v0", caja)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Every instalment's date cell is painted by its due state, in the first date column too.
    ''' </summary>
    <Fact>
    Public Sub LaPrimeraColumnaDeFechasSePintaComoLasDemas()
        Using contestador As New ContestadorDeMensajes
            Dim venta As Integer, pantalla As Form = Nothing
            Dim mdi = Abrir(venta, pantalla)
            Dim matriz = CType(Prueba046Catalogos.Caja(pantalla, "dgvMatrizCXC"), DataGridView)
            Dim primera = matriz.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(15)).Where(Function(c) CStr(c.Value).Trim > "").ToList()
            Assert.NotEmpty(primera)
            Assert.All(primera, Sub(c) Assert.NotEqual(System.Drawing.Color.Empty, c.Style.BackColor))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Cash short of what the instalment owes is refused by the capture with its message, and
    ''' nothing is paid. After, the capture's credit-note search (024) lists a customer's two notes
    ''' by number and the one picked, a note for change left over, comes into the notes grid; both
    ''' picked in a second search come in after it, and the notes' sum counts all three rows.
    ''' </summary>
    <Fact>
    Public Sub UnPagoQueNoCubreLaParcialidadSeRechaza()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim venta As Integer, pantalla As Form = Nothing
            Dim mdi = Abrir(venta, pantalla)
            Dim matriz = CType(Prueba046Catalogos.Caja(pantalla, "dgvMatrizCXC"), DataGridView)
            Dim otro = Prueba044CancelarFacturas.Receptor("CLIENTE CON NOTAS")
            Prueba096Clientes.Consulta("INSERT INTO NotasDeCreditoE (NotaDeCredito, FechaNDC, Cliente, ImporteDevolucion, ImporteDevolucionMN, Descripcion, NotaPorSobrante) " &
                                       "VALUES (1, NOW(), @v0, 30, 30, 'DEVOLUCION', 0), (2, NOW(), @v0, 20, 20, 'SOBRANTE', 1)", otro)
            Dim nota As String = Nothing, todas As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmCapturaDePagos",
                Sub(f)
                    Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbImporteMN"), "150")
                    Sesion.Salir(Prueba046Catalogos.Caja(f, "tbImporteMN"))
                    CType(Prueba046Catalogos.Caja(f, "btnRegistrar"), Button).PerformClick()
                    Application.DoEvents()
                    Dim pestañas = CType(Prueba046Catalogos.Caja(f, "tcFormasDePago"), TabControl)
                    pestañas.SelectedTab = pestañas.TabPages("tpNotasDeCredito")
                    Prueba046Catalogos.CuandoAbra("frmBuscarNDC",
                        Sub(b)
                            Sesion.Escribir(Prueba046Catalogos.Caja(b, "tbVC"), CStr(otro))
                            CType(Prueba046Catalogos.Caja(b, "btnBuscar"), Button).PerformClick()
                            Dim lista = CType(Prueba046Catalogos.Caja(b, "dgvNotasDeCredito"), DataGridView)
                            Assert.Equal(2, lista.Rows.Count)
                            lista.CurrentCell = lista(0, 1)
                            lista.Rows(1).Selected = True
                            CType(Prueba046Catalogos.Caja(b, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    CType(Prueba046Catalogos.Caja(f, "btnBuscarNDC"), Button).PerformClick()
                    Dim notas = CType(Prueba046Catalogos.Caja(f, "dgvNotasDeCredito"), DataGridView)
                    nota = String.Join("|", {1, 3, 11, 15}.Select(Function(c) CStr(notas(c, 0).Value))) & "|" & CInt(notas(9, 0).Value)
                    Prueba046Catalogos.CuandoAbra("frmBuscarNDC",
                        Sub(b)
                            Sesion.Escribir(Prueba046Catalogos.Caja(b, "tbVC"), CStr(otro))
                            CType(Prueba046Catalogos.Caja(b, "btnBuscar"), Button).PerformClick()
                            Dim lista = CType(Prueba046Catalogos.Caja(b, "dgvNotasDeCredito"), DataGridView)
                            lista.Rows(0).Selected = True
                            lista.Rows(1).Selected = True
                            CType(Prueba046Catalogos.Caja(b, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    CType(Prueba046Catalogos.Caja(f, "btnBuscarNDC"), Button).PerformClick()
                    todas = String.Join("|", notas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value))) & "|" & Prueba046Catalogos.Caja(f, "tbSumaNDC").Text
                    f.Hide()
                End Sub)
            PulsarLaParcialidadVencida(matriz, venta)
            Assert.Equal($"2|{otro}|SOBRANTE|True|20", nota)
            Assert.Equal("2|1|2|70.00", todas)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("no cubre"))
            Assert.Equal("300.00", CStr(Prueba096Clientes.Consulta("SELECT SUM(Pagado) FROM Pagos WHERE IdVentaE = @v0 AND IdAbonoE > 0", venta)(0)))
            Assert.Equal(200D, CDec(matriz.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(2).Value) = venta).Cells(13).Value))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The customer box takes the customer's number typed and Enter, and shows its name; its search
    ''' button lists the customers by name, and the one picked comes into the number and name boxes.
    ''' </summary>
    <Fact>
    Public Sub ElClienteSeTecleaOSeBusca()
        Using contestador As New ContestadorDeMensajes
            Dim venta As Integer, pantalla As Form = Nothing
            Dim mdi = Abrir(venta, pantalla)
            Dim cliente = CStr(Prueba096Clientes.Consulta("SELECT Cliente FROM VentasE WHERE IdVentaE = @v0", venta)(0))
            Dim clave = Prueba046Catalogos.Caja(pantalla, "tbCliente"), nombre = Prueba046Catalogos.Caja(pantalla, "tbNombre")
            Sesion.Escribir(clave, cliente, ChrW(13))
            Assert.Equal("CLIENTE COBRANZA", nombre.Text)

            clave.Text = ""
            SaveSetting("AVI7", "AVI023CLI", "BSQ", "CLIENTE COBRANZA")
            Dim listados As String() = Nothing
            Prueba046Catalogos.CuandoAbra("frmBuscar",
                Sub(b)
                    Sesion.Escribir(Prueba046Catalogos.Caja(b, "tbCadena"), "CLIENTE COBRANZA", ChrW(13))
                    Dim lista = CType(Prueba046Catalogos.Caja(b, "dgvRegistros"), DataGridView)
                    listados = lista.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value).Trim).Distinct().ToArray()
                    lista.CurrentCell = lista.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = cliente).Cells(0)
                    CType(Prueba046Catalogos.Caja(b, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Prueba046Catalogos.Caja(pantalla, "btnBuscarCliente"), Button).PerformClick()
            Assert.Equal({"CLIENTE COBRANZA"}, listados)
            Assert.Equal({cliente, "CLIENTE COBRANZA"}, {clave.Text, nombre.Text})
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
