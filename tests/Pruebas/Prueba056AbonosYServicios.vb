Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Ventas > Abonar a crédito (and its twin Terceros > Clientes > Cuentas por cobrar), 056's
''' ucCajaAbonos in frmCajaAbonos, and Ventas > Pago de servicios, 056's ucCajaEgresos in 046's
''' frmCajaEgresos: each opens behind 102's till and float dialogs, on the MariaDB of
''' BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba056AbonosYServicios

    Private Shared Sub Teclear(caja As Control, texto As String, Optional tecla As Char = ChrW(13))
        If texto IsNot Nothing Then caja.Text = texto
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(tecla)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The main window after the start-up on warehouse 1 (its national currency recorded), and a new
    ''' till of it with a ticket printer that the menu item opens with a float of 500; returns the
    ''' window the item shows.
    ''' </summary>
    Private Shared Function AbrirDesdeElMenu(opcion As String, ventana As String, ByRef mdi As Form) As Form
        Dim numero As Integer = CInt(Now.Ticks Mod 800) + 100
        Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("DELETE FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, ImpresoraTickets1, ITT58) VALUES (1, @v, 'CAJA DE PRUEBA', 'TICKETS', 1)", numero)
        ' The day's exchange rate, which both screens list.
        Consulta("INSERT IGNORE INTO HistoricoMonedas (Moneda, Fecha, ValorDeCompra, ValorDeVenta, ValorPromedio) VALUES ('USD', CURDATE(), 17.5, 18, 17.75)")
        SaveSetting("AVI7", "AJUSTES", "CFGPRT", Format(Now, "yyyy-MM-dd"))
        PruebaExistencias.Sucursal(1, "MATRIZ")
        mdi = MenuPrincipal()
        CuandoAbra("frmAbrirCaja", Sub(d)
                                       Dim dgv = CType(Caja(d, "dgvCajas"), DataGridView)
                                       dgv.CurrentCell = Nothing
                                       dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = numero).Cells(0)
                                       Application.DoEvents()
                                       CuandoAbra("frmFondoDeCaja", Sub(g)
                                                                        Caja(g, "tbEfectivoAlIniciarElDia").Text = "500.00"
                                                                        Application.DoEvents()
                                                                        CType(Caja(g, "btnAbrir"), Button).PerformClick()
                                                                        Application.DoEvents()
                                                                        If g.Visible Then g.Close()
                                                                    End Sub)
                                       CType(Caja(d, "btnAbrirCaja"), Button).PerformClick()
                                   End Sub)
        CType(mdi.GetType().GetProperty(opcion, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = ventana)
    End Function

    Private Shared Sub Cerrar(mdi As Form, ventana As String)
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = ventana).ToList()
            f.Dispose()
        Next
        mdi.Close()
        mdi.Dispose()
    End Sub

    ''' <summary>
    ''' A customer's credit sale of 1000 in two instalments of 500, the first due yesterday, shown
    ''' in the credit payments screen opened from the menu item, with the customer typed.
    ''' </summary>
    Private Shared Function AbonosDeUnCliente(opcion As String, ByRef venta As Integer, ByRef mdi As Form) As Control
        Dim cliente As Integer = CInt(Prueba096Clientes.Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
        Prueba096Clientes.Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, `Limite de credito`, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v0, 'CLIENTE ABONOS', 5000, 'MEX', 'JAL', '039', 'CAJERO1', NOW())", cliente)
        venta = Prueba091EstadoDeCuenta.VentaACredito(cliente, Today.AddDays(-3).AddHours(10), 1000D)
        Prueba096Clientes.Consulta("INSERT INTO CalendarioDePagos (IdVentaE, NumeroDePago, FechaDePago, Importe) VALUES (@v0, 1, @v1, 500), (@v0, 2, @v2, 500)", venta, Today.AddDays(-1), Today.AddDays(15))
        Dim uc = Caja(AbrirDesdeElMenu(opcion, "frmCajaAbonos", mdi), "UcCajaAbonos1")
        Teclear(Caja(uc, "tbCliente"), CStr(cliente))
        Return uc
    End Function

    ''' <summary>
    ''' The late instalment paid in cash from Ventas > Abonar a crédito: the payment is written to
    ''' the sale's first instalment, the screen shows only the second one left, and the customer's
    ''' credit left rises by what was paid.
    ''' </summary>
    <Fact>
    Public Sub UnAbonoALaParcialidadVencidaBajaElSaldo()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim venta As Integer, mdi As Form = Nothing
            Dim uc = AbonosDeUnCliente("VenAACAbonarCredito", venta, mdi)
            Try
                ' From here on, only the till's opening has spoken.
                contestador.Mensajes.Clear()
                Dim abonos = CType(Caja(uc, "dgvAbonos"), DataGridView)
                Assert.Equal("CLIENTE ABONOS", Caja(uc, "tbClienteNombre").Text)
                Assert.Equal({"1 500.00", "2 500.00"}, abonos.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(1).Value} {r.Cells(23).Value}"))
                Assert.Equal("4,000.00", Caja(uc, "tbDisponible").Text)

                CType(Caja(uc, "btnPagoTotalVencido"), Button).PerformClick()
                Assert.Equal("500.00", Caja(uc, "tbTotalAPagarMN").Text)
                CuandoAbra("frmCapturaDePagos", Sub(f)
                                                    Caja(f, "tbImporteMN").Text = "500"
                                                    CType(Caja(f, "btnRegistrar"), Button).PerformClick()
                                                End Sub)
                CuandoAbra("frmSeleccionDeImpresion", Sub(f) f.Close())
                CType(Caja(uc, "btnRegistrar"), Button).PerformClick()
                Application.DoEvents()

                Dim pago = Prueba096Clientes.Consulta("SELECT IdAbonoE, Pagado, FormaDePagoP FROM Pagos WHERE IdVentaE = @v0 AND IdAbonoE > 0", venta)
                Assert.Equal({"1", "500.00", "01"}, pago.Select(Function(v) CStr(v)).ToArray())
                Assert.Equal({"2 500.00"}, abonos.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(1).Value} {r.Cells(23).Value}"))
                Assert.Equal("4,500.00", Caja(uc, "tbDisponible").Text)
                Assert.Empty(contestador.Mensajes)
            Finally
                Cerrar(mdi, "frmCajaAbonos")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The late instalment paid and invoiced: in the print choice, relation 04 and Agregar UUID open
    ''' 001's picker with the customer's stamped payment complements, the newest first and the
    ''' cancelled one left out; the one clicked and accepted is related.
    ''' </summary>
    <Fact>
    Public Sub AlFacturarElAbonoSeRelacionaUnComplementoDelCliente()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim venta As Integer, mdi As Form = Nothing
            Dim uc = AbonosDeUnCliente("VenAACAbonarCredito", venta, mdi)
            Try
                Dim UUIDs = {Guid.NewGuid.ToString.ToUpper, Guid.NewGuid.ToString.ToUpper, Guid.NewGuid.ToString.ToUpper}
                Prueba096Clientes.Consulta("INSERT INTO Comprobante40 (IdVentaE, IdAbonoE, Serie, Folio, Fecha, Total, UUID, TipoDeComprobante, NombreCXML) VALUES " &
                                           "(@v0, 1, 'P', 1, NOW() - INTERVAL 2 DAY, 100, @v1, 'P', NULL), (@v0, 1, 'P', 2, NOW() - INTERVAL 1 DAY, 200, @v2, 'P', NULL), " &
                                           "(@v0, 1, 'P', 3, NOW(), 300, @v3, 'P', 'RCancelacionP3.xml')", venta, UUIDs(0), UUIDs(1), UUIDs(2))
                CType(Caja(uc, "btnPagoTotalVencido"), Button).PerformClick()
                CuandoAbra("frmCapturaDePagos", Sub(f)
                                                    Caja(f, "tbImporteMN").Text = "500"
                                                    CType(Caja(f, "btnRegistrar"), Button).PerformClick()
                                                End Sub)
                Dim ofrecidos As String = Nothing, relacionado As String = Nothing
                CuandoAbra("frmSeleccionDeImpresion", Sub(f)
                                                          CType(Caja(f, "btnFactura"), Button).PerformClick()
                                                          CType(Caja(f, "cmbTipoDeRelacion"), ComboBox).SelectedValue = "04"
                                                          CuandoAbra("frmUUIDEmisorCliente", Sub(u)
                                                                                                 Dim dgv = CType(Caja(u, "dgvUUIDRelacionados"), DataGridView)
                                                                                                 ofrecidos = String.Join(",", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(4).Value & ":" & r.Cells(5).Value))
                                                                                                 Prueba044CancelarFacturas.ClicEnCelda(dgv, 0, 1)
                                                                                                 CType(Caja(u, "btnAceptar"), Button).PerformClick()
                                                                                             End Sub)
                                                          CType(Caja(f, "btnAgregarUUID"), Button).PerformClick()
                                                          relacionado = CStr(CType(Caja(f, "dgvUUIDRelacionados"), DataGridView)(2, 0).Value)
                                                          CType(Caja(f, "btnIr"), Button).PerformClick()
                                                      End Sub)
                CType(Caja(uc, "btnRegistrar"), Button).PerformClick()
                Application.DoEvents()
                Assert.Equal($"2:{UUIDs(1)},1:{UUIDs(0)}", ofrecidos)
                Assert.Equal(UUIDs(0), relacionado)
            Finally
                Cerrar(mdi, "frmCajaAbonos")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A credit sale of 232.00 made at the till in two instalments of 116.00: at Ventas > Abonar a
    ''' crédito, Pago Automático with 116.00 typed in national currency marks the first instalment,
    ''' the screen is given back and Registrar takes 116.00 in cash, written to that instalment.
    ''' </summary>
    <Fact>
    Public Sub UnPagoAutomaticoDeUnaParcialidadSeRegistra()
        Using contestador As New ContestadorDeMensajes
            Dim cliente = Prueba056Caja.ClienteACredito(), venta As Integer, mdi As Form = Nothing
            Prueba056Caja.ConDosProductosCapturados(contestador,
                Sub(tpv, nada, a, b)
                    Teclear(Caja(tpv, "tbCliente"), CStr(cliente))
                    Prueba056Caja.Capturar(tpv, a, "2")
                    venta = CInt(Caja(tpv, "tbIdVentaE").Text)
                    Prueba056Caja.Esperar("SELECT COUNT(*) FROM VentasD WHERE IdVentaE = @v", venta, "1")
                    Prueba056Caja.PagarACredito(tpv)
                End Sub,
                Sub(a) Consulta("UPDATE AVI015PLP SET Precio = 116 WHERE Producto = @v", a), capturar:=False)
            Dim uc = Caja(AbrirDesdeElMenu("VenAACAbonarCredito", "frmCajaAbonos", mdi), "UcCajaAbonos1")
            Try
                Teclear(Caja(uc, "tbCliente"), CStr(cliente))
                CuandoAbra("frmImporteDePago", Sub(f)
                                                   Sesion.Escribir(Caja(f, "tbImporteDelPagoMN"), "116.00")
                                                   Sesion.Salir(Caja(f, "tbImporteDelPagoMN"))
                                                   CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                               End Sub)
                CType(Caja(uc, "btnPagoAutomatico"), Button).PerformClick()
                Assert.Equal("116.00", Caja(uc, "tbTotalAPagarMN").Text)
                CuandoAbra("frmCapturaDePagos", Sub(f)
                                                    Caja(f, "tbImporteMN").Text = "116"
                                                    CType(Caja(f, "btnRegistrar"), Button).PerformClick()
                                                End Sub)
                CuandoAbra("frmSeleccionDeImpresion", Sub(f) f.Close())
                CType(Caja(uc, "btnRegistrar"), Button).PerformClick()
                Application.DoEvents()
                Assert.Equal("1 116.00 01", CStr(Consulta("SELECT CONCAT_WS(' ', IdAbonoE, Pagado, FormaDePagoP) FROM Pagos WHERE IdVentaE = @v AND IdAbonoE > 0", venta)?(0)))
            Finally
                Cerrar(mdi, "frmCajaAbonos")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Terceros > Clientes > Cuentas por cobrar opens the same screen; a selective payment of the
    ''' second instalment while the first is unpaid is refused with its message, and nothing is paid.
    ''' </summary>
    <Fact>
    Public Sub UnAbonoQueSeSaltaUnaParcialidadSeRechaza()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim venta As Integer, mdi As Form = Nothing
            Dim uc = AbonosDeUnCliente("TerCliCuentasPorCobrar", venta, mdi)
            Try
                contestador.Mensajes.Clear()
                Dim abonos = CType(Caja(uc, "dgvAbonos"), DataGridView)
                CType(Caja(uc, "chbPagoSelectivo"), CheckBox).Checked = True
                GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(abonos, {New DataGridViewCellEventArgs(1, 1)})
                Assert.Equal("500.00", Caja(uc, "tbTotalAPagarMN").Text)
                CType(Caja(uc, "btnRegistrar"), Button).PerformClick()
                Application.DoEvents()
                Assert.Contains("SELECCION INCORRECTA", contestador.Mensajes.Single())
                Assert.Equal(0L, CLng(Prueba096Clientes.Consulta("SELECT COUNT(*) FROM Pagos WHERE IdVentaE = @v0 AND IdAbonoE > 0", venta)(0)))
                Assert.Equal(2, abonos.Rows.Count)
            Finally
                Cerrar(mdi, "frmCajaAbonos")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Pago de servicios with two services of the catalogue captured (the first picked in the
    ''' search that a text which is no code opens, the second by code), quantity and price; returns
    ''' the screen's control and the payment's number once its lines are written.
    ''' </summary>
    Private Shared Function DosServicios(ByRef mdi As Form, ByRef pago As Integer) As Control
        Consulta("INSERT IGNORE INTO ProductosYServicios (Codigo, Descripcion, Categoria, SubCategoria) VALUES ('S6LUZ', 'RECIBO DE LUZ', 'LUZ', 'CFE'), ('S6AGUA', 'RECIBO DE AGUA', 'AGUA', 'SAC')")
        Dim uc = Caja(AbrirDesdeElMenu("VenPSPagoDeServicios", "frmCajaEgresos", mdi), "UcCajaEgresos1")
        Dim captura = Caja(uc, "tbCaptura")
        CuandoAbra("frmBuscarPorProductoPOS", Sub(f)
                                                  Dim dgv = CType(Caja(f, "dgvProductos"), DataGridView)
                                                  dgv.CurrentCell = Nothing
                                                  dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "S6LUZ").Cells(0)
                                                  CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                              End Sub)
        For Each servicio In {"DE LUZ|2|150", "S6AGUA|1|350"}
            For Each dato In servicio.Split("|"c)
                Teclear(captura, dato)
            Next
        Next
        Assert.Equal("650.00", Caja(uc, "tbTotal").Text)
        ' The lines are written in the background (clsRegistrarPOSSP).
        pago = CInt(Caja(uc, "tbIdPOSE").Text)
        Dim limite = Now.AddSeconds(20)
        While Now < limite AndAlso CInt(Consulta("SELECT COUNT(*) FROM PagosPOSD WHERE IdPOSE = @v AND Cantidad > 0", pago)(0)) < 2
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return uc
    End Function

    ''' <summary>
    ''' Two services paid in cash: the payment's lines hold each service with its quantity, price
    ''' and amount, and the payment its two concepts and total, as the till's cut reads it.
    ''' </summary>
    <Fact>
    Public Sub UnPagoDeServiciosQuedaRegistrado()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi As Form = Nothing, pago As Integer
            Try
                Dim uc = DosServicios(mdi, pago)
                contestador.Mensajes.Clear()
                CuandoAbra("frmCapturaDePagosPOS", Sub(f)
                                                       Caja(f, "tbImporteMN").Text = "650"
                                                       CType(Caja(f, "btnRegistrar"), Button).PerformClick()
                                                   End Sub)
                CuandoAbra("frmSeleccionDeImpresion", Sub(f) f.Close())
                Teclear(Caja(uc, "tbCaptura"), "")
                Dim lineas = Consulta("SELECT GROUP_CONCAT(CONCAT_WS('|', Codigo, Descripcion, Cantidad * 1E0, PrecioUnitario * 1E0, PrecioFinalMN * 1E0) ORDER BY IdPOSD SEPARATOR ',') FROM PagosPOSD WHERE IdPOSE = @v", pago)(0).ToString.Split(","c)
                Assert.Equal({"S6LUZ|RECIBO DE LUZ|2|150|300", "S6AGUA|RECIBO DE AGUA|1|350|350"}, lineas)
                Assert.Equal({"2", "650.00"}, Consulta("SELECT Conceptos, ValorTotalMN FROM PagosPOSE WHERE IdPOSE = @v", pago).Select(Function(v) CStr(v)))
                Assert.Equal("0.00", Caja(uc, "tbTotal").Text)
                Assert.Empty(contestador.Mensajes)
            Finally
                Cerrar(mdi, "frmCajaEgresos")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A service's quantity of 2 taken back with Escape at its price and typed again counts its 2
    ''' articles once.
    ''' </summary>
    <Fact>
    Public Sub UnaCantidadRetomadaConEscapeSeCuentaUnaVez()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Consulta("INSERT IGNORE INTO ProductosYServicios (Codigo, Descripcion, Categoria, SubCategoria) VALUES ('S6AGUA', 'RECIBO DE AGUA', 'AGUA', 'SAC')")
            Dim mdi As Form = Nothing
            Try
                Dim uc = Caja(AbrirDesdeElMenu("VenPSPagoDeServicios", "frmCajaEgresos", mdi), "UcCajaEgresos1")
                Dim captura = Caja(uc, "tbCaptura")
                Teclear(captura, "S6AGUA")
                Teclear(captura, "2")
                Teclear(captura, Nothing, ChrW(27))
                Teclear(captura, "2")
                Teclear(captura, "350")
                Assert.Equal("700.00", Caja(uc, "tbTotal").Text)
                Assert.Equal("2.000", Caja(uc, "tbArticulos").Text)
            Finally
                Cerrar(mdi, "frmCajaEgresos")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A double click on a service's text in the search that a text which is no code opens, which on
    ''' Windows raises the cell's double click and then its text's: the service is picked once.
    ''' </summary>
    <Fact>
    Public Sub UnDobleClicEnLaBusquedaEligeUnaVez()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Consulta("INSERT IGNORE INTO ProductosYServicios (Codigo, Descripcion, Categoria, SubCategoria) VALUES ('S6LUZ', 'RECIBO DE LUZ', 'LUZ', 'CFE')")
            Dim mdi As Form = Nothing, veces As Integer = 0
            Try
                Dim uc = Caja(AbrirDesdeElMenu("VenPSPagoDeServicios", "frmCajaEgresos", mdi), "UcCajaEgresos1")
                CuandoAbra("frmBuscarPorProductoPOS", Sub(f)
                                                          AddHandler CType(f, clsBuscarXP.frmBuscarPorProductoPOS).UcBuscarXPOS1.SeleccionTerminada, Sub() veces += 1
                                                          Dim dgv = CType(Caja(f, "dgvProductos"), DataGridView)
                                                          dgv.CurrentCell = Nothing
                                                          dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "S6LUZ").Cells(0)
                                                          For Each evento In {"OnCellDoubleClick", "OnCellContentDoubleClick"}
                                                              GetType(DataGridView).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(0, dgv.CurrentCell.RowIndex)})
                                                          Next
                                                      End Sub)
                Teclear(Caja(uc, "tbCaptura"), "DE LUZ")
                Assert.Equal(1, veces)
            Finally
                Cerrar(mdi, "frmCajaEgresos")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' With the till open (PRINCIPAL), a service payments window is a virtual one; closed, it leaves
    ''' its number to the next one the menu opens. Of two open, the first does not close before the
    ''' second.
    ''' </summary>
    <Fact>
    Public Sub UnaVentanaDePagosCerradaDejaSuNumeroALaSiguiente()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi As Form = Nothing
            Try
                Dim caja = AbrirDesdeElMenu("VenOperarCaja", "frmCaja", mdi)
                Assert.Contains("PRINCIPAL", caja.Text)
                Dim item = CType(mdi.GetType().GetProperty("VenPSPagoDeServicios", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
                For Each vez In {1, 2}
                    item.PerformClick()
                    Application.DoEvents()
                    Dim pagos = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmCajaEgresos")
                    Assert.Contains("VIRTUAL 01", pagos.Text)
                    pagos.Close()
                    Application.DoEvents()
                Next
                item.PerformClick() : item.PerformClick()
                Dim dos = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmCajaEgresos").OrderBy(Function(x) x.Text).ToList()
                contestador.Mensajes.Clear()
                dos(0).Close()
                Application.DoEvents()
                Assert.Contains("CAJAS VIRTUALES ABIERTAS", contestador.Mensajes.Single())
                Assert.Contains(dos(0), Application.OpenForms.Cast(Of Form))
            Finally
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmCajaEgresos").ToList()
                    f.Dispose()
                Next
                Cerrar(mdi, "frmCaja")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Cash that differs from the services' total is refused by the capture with its message; the
    ''' cashier leaves it with Escape and the payment stays uncollected on the screen until Cancelar
    ''' gives it up as cancelled.
    ''' </summary>
    <Fact>
    Public Sub UnImporteDistintoDelTotalNoSeCobra()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi As Form = Nothing, pago As Integer
            Try
                Dim uc = DosServicios(mdi, pago)
                contestador.Mensajes.Clear()
                CuandoAbra("frmCapturaDePagosPOS", Sub(f)
                                                       Dim captura = Caja(f, "UcCapturaDePagosPOS1")
                                                       Caja(f, "tbImporteMN").Text = "600"
                                                       CType(Caja(f, "btnRegistrar"), Button).PerformClick()
                                                       Application.DoEvents()
                                                       Teclear(captura, Nothing, ChrW(27))
                                                   End Sub)
                Teclear(Caja(uc, "tbCaptura"), "")
                Assert.Contains("IMPORTES DIFERENTES", contestador.Mensajes.Single())
                Assert.Equal("0.00", CStr(Consulta("SELECT ValorTotalMN FROM PagosPOSE WHERE IdPOSE = @v", pago)(0)))
                Assert.Equal("650.00", Caja(uc, "tbTotal").Text)
                ' The cashier gives the payment up (Escape, then Cancelar): it is cancelled.
                Teclear(Caja(uc, "tbCaptura"), "", ChrW(27))
                CType(Caja(uc, "btnCancelar"), Button).PerformClick()
                Assert.True(CBool(Consulta("SELECT Cancelado FROM PagosPOSE WHERE IdPOSE = @v", pago)(0)))
            Finally
                Cerrar(mdi, "frmCajaEgresos")
            End Try
        End Using
    End Sub
End Class
