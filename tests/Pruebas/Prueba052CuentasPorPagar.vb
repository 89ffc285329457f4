Imports System.Reflection
Imports Xunit
Imports MySqlConnector

''' <summary>
''' Terceros > Proveedores > Cuentas por pagar (052 ucCXPagar in frmCXPagar) on the MariaDB of
''' BaseDeDatos/iniciar.sh: a purchase on credit in two instalments, written through the calls the
''' purchase screens make (clsMantCompras.RegistrarCompraEncabezado, clsMantCXP.GrabarCuentaPorPagar),
''' is listed with its balance; each instalment is paid in cash through 050's capture of abonos.
''' </summary>
Public Class Prueba052CuentasPorPagar
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    Private Const Servidor As String = "SERVIDOR\INSTANCIA,1433"

    Friend Shared Function Consulta(sql As String) As Object
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        Using cn As New MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A supplier and a purchase of Total on credit in Abonos fortnightly instalments, the first due
    ''' today, saved as the purchase screens save them; gives back IdCompraE.
    ''' </summary>
    Friend Shared Function CompraACredito(Nombre As String, Total As Decimal, Abonos As Integer, Optional APartirDe As Date = Nothing) As Integer
        Consulta($"INSERT INTO AVI010PRV (Nombre) SELECT '{Nombre}' WHERE NOT EXISTS (SELECT 1 FROM AVI010PRV WHERE Nombre = '{Nombre}')")
        Dim Proveedor As Integer = Consulta($"SELECT MAX(Proveedor) FROM AVI010PRV WHERE Nombre = '{Nombre}'")
        Consulta("REPLACE INTO PeriodosDeTiempo (Periodo, Descripcion, EquivalenciaEnDias) VALUES (15, 'QUINCENAL', 15)")
        If APartirDe = Nothing Then APartirDe = Today.AddDays(-15)
        Dim dr = New clsALVIVIO.clsMantCompras().RegistrarCompraEncabezado(Base, Servidor, 1, Proveedor, "CO", False, Today, "A", "1001", "R-1", Nothing, Nothing, Nothing, Total, Total, Today)
        dr.Read()
        Dim IdCompraE As Integer = dr("IdCompraE")
        Dim cxp = New clsALVIVIO.clsMantCXP().GrabarCuentaPorPagar(Base, Servidor, IdCompraE, 0D, Abonos, 15, APartirDe, Total, Total, "MXN", 1D)
        cxp.Read()
        Assert.Equal("OK", cxp("Resultado"))
        Return IdCompraE
    End Function

    ''' <summary>
    ''' The main window after the start-up, logged in on warehouse 1 with its national currency (the
    ''' login takes it; the payments capture reads it with the session's currencies).
    ''' </summary>
    Friend Shared Function MenuPrincipal() As ALVIVIO.mdiMenuPrincipal
        PruebaExistencias.Sucursal(1, "MATRIZ")
        Return Prueba046Catalogos.MenuPrincipal()
    End Function

    Private Shared Sub Pulsar(rejilla As DataGridView, metodo As String, columna As Integer, renglon As Integer)
        GetType(DataGridView).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(columna, renglon)})
        Application.DoEvents()
    End Sub

    ''' <summary>Pays the instalment on the given row of the payments grid with Importe typed in cash.</summary>
    Private Shared Sub PagarAbono(pagos As DataGridView, renglon As Integer, importe As String)
        Prueba046Catalogos.CuandoAbra("frmCapturaDeAbonos",
            Sub(f)
                Sesion.Escribir(Prueba046Catalogos.Caja(f, "tbImporteMN"), importe)
                CType(Prueba046Catalogos.Caja(f, "btnRegistrar"), Button).PerformClick()
            End Sub)
        Pulsar(pagos, "OnCellContentClick", 7, renglon)
    End Sub

    ''' <summary>Opens accounts payable from the menu and looks up the accounts of the supplier named.</summary>
    Private Shared Function CuentasDe(mdi As Form, Nombre As String) As Form
        Dim f = Prueba046Catalogos.Abrir(mdi, "TerProCuentasPorPagar")
        Prueba046Catalogos.Caja(f, "tbProveedor").Text = Nombre
        CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Fila(rejilla As DataGridView, IdCompraE As Integer) As DataGridViewRow
        Return rejilla.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = CStr(IdCompraE))
    End Function

    ''' <summary>
    ''' The debt shows with its balance; paying the first instalment leaves half of it, paying the
    ''' second moves the account to the paid tab, and each payment is on record.
    ''' </summary>
    <Fact>
    Public Sub UnaDeudaSePagaEnPartesDesdeSusAbonos()
        Dim Nombre As String = "PROVEEDOR CXP " & Now.Ticks
        Dim IdCompraE = CompraACredito(Nombre, 1000D, 2)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = MenuPrincipal()
            Dim f = CuentasDe(mdi, Nombre)
            Assert.Equal("frmCXPagar", f.Name)
            Dim cuentas = CType(Prueba046Catalogos.Caja(f, "dgvCuentasPorPagar"), DataGridView)
            Dim pagos = CType(Prueba046Catalogos.Caja(f, "dgvPagosCXP"), DataGridView)
            Dim cuenta = Fila(cuentas, IdCompraE)
            Assert.Equal("1,000.00", cuenta.Cells(12).Value)

            Pulsar(cuentas, "OnCellClick", 2, cuenta.Index)
            Assert.Equal(2, pagos.Rows.Count)
            Assert.Equal("500.00", pagos.Item(4, 0).Value)

            PagarAbono(pagos, 0, "500")
            Assert.Equal(500D, CDec(Consulta($"SELECT ImporteDelPago FROM AVI016CPG WHERE IdCompraE = {IdCompraE} AND IdAbonoE = 1")))
            Assert.Equal("500.00", Fila(cuentas, IdCompraE).Cells(12).Value)
            Assert.Equal("500.00", pagos.Item(6, 0).Value)

            PagarAbono(pagos, 1, "500")
            Assert.Equal(2L, Consulta($"SELECT COUNT(*) FROM AVI016PAG WHERE IdCompraE = {IdCompraE} AND FormaDePago = '01'"))
            Assert.Null(Fila(cuentas, IdCompraE))
            CType(Prueba046Catalogos.Caja(f, "TabFacturas"), TabControl).SelectedIndex = 1
            Application.DoEvents()
            Assert.NotNull(Fila(CType(Prueba046Catalogos.Caja(f, "dgvCuentasPagadas"), DataGridView), IdCompraE))
            Assert.DoesNotContain(contestador.Mensajes, Function(m) m.Contains("no cubre"))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' An instalment of 36.50 paid with the supplier's credit note of 10.00 (the capture offers it,
    ''' answered Yes) and 26.50 typed in cash: each part is stored once, the instalment is paid whole
    ''' and the account owes the other instalment.
    ''' </summary>
    <Fact>
    Public Sub UnAbonoSePagaConNotaDeCreditoYEfectivo()
        Dim Nombre As String = "PROVEEDOR NOTA Y EFECTIVO " & Now.Ticks
        Dim IdCompraE = CompraACredito(Nombre, 73D, 2)
        Call New clsGARLERA7N.clsMantNDCProveedor().GrabarNDCProveedor(Base, Servidor, Consulta($"SELECT Proveedor FROM AVI014COM WHERE IdCompraE = {IdCompraE}"), "DEVOLUCION", Today, "R", Nothing, Nothing, "MXN", 1D, Nothing, 10D, "CAJERO1").Close()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = MenuPrincipal()
            Dim f = CuentasDe(mdi, Nombre)
            Dim cuentas = CType(Prueba046Catalogos.Caja(f, "dgvCuentasPorPagar"), DataGridView)
            Pulsar(cuentas, "OnCellClick", 2, Fila(cuentas, IdCompraE).Index)
            PagarAbono(CType(Prueba046Catalogos.Caja(f, "dgvPagosCXP"), DataGridView), 0, "26.50")
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("El cliente tiene notas de credito vigentes"))
            Assert.Equal("36.50", Fila(cuentas, IdCompraE).Cells(12).Value)
            mdi.Dispose()
        End Using
        Assert.Equal("10.00|26.50", Consulta($"SELECT GROUP_CONCAT(FORMAT(PagadoMN, 2) ORDER BY IdPago SEPARATOR '|') FROM AVI016PAG WHERE IdCompraE = {IdCompraE}"))
        Assert.Equal(36.5D, CDec(Consulta($"SELECT ImporteDelPago FROM AVI016CPG WHERE IdCompraE = {IdCompraE} AND IdAbonoE = 1")))
    End Sub

    ''' <summary>
    ''' An amount short of the instalment is refused by the capture with its own message, and nothing
    ''' is paid.
    ''' </summary>
    <Fact>
    Public Sub UnPagoQueNoCubreElAbonoSeRechaza()
        Dim Nombre As String = "PROVEEDOR CORTO " & Now.Ticks
        Dim IdCompraE = CompraACredito(Nombre, 300D, 1)
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = MenuPrincipal()
            Dim f = CuentasDe(mdi, Nombre)
            Dim cuentas = CType(Prueba046Catalogos.Caja(f, "dgvCuentasPorPagar"), DataGridView)
            Dim pagos = CType(Prueba046Catalogos.Caja(f, "dgvPagosCXP"), DataGridView)
            Pulsar(cuentas, "OnCellClick", 2, Fila(cuentas, IdCompraE).Index)
            Prueba046Catalogos.CuandoAbra("frmCapturaDeAbonos",
                Sub(c)
                    Prueba046Catalogos.Caja(c, "tbImporteMN").Text = "100"
                    CType(Prueba046Catalogos.Caja(c, "btnRegistrar"), Button).PerformClick()
                    Application.DoEvents()
                    c.Hide()
                End Sub)
            Pulsar(pagos, "OnCellContentClick", 7, 0)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("no cubre"))
            Assert.Equal(0L, Consulta($"SELECT COUNT(*) FROM AVI016PAG WHERE IdCompraE = {IdCompraE}"))
            Assert.Equal("300.00", Fila(cuentas, IdCompraE).Cells(12).Value)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Buscar lists only the accounts of the supplier typed: by its number (the numeric query) or by
    ''' part of its name (the alphanumeric one).
    ''' </summary>
    <Fact>
    Public Sub ElProveedorFiltraLasCuentasPorNumeroOPorNombre()
        Dim Marca As String = Now.Ticks.ToString
        Dim Uno = CompraACredito("FILTRO UNO " & Marca, 100D, 1)
        Dim Dos = CompraACredito("FILTRO DOS " & Marca, 200D, 1)
        Dim ProveedorDos As Integer = Consulta($"SELECT Proveedor FROM AVI014COM WHERE IdCompraE = {Dos}")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProCuentasPorPagar")
            Dim cuentas = CType(Prueba046Catalogos.Caja(f, "dgvCuentasPorPagar"), DataGridView)
            Dim proveedor = Prueba046Catalogos.Caja(f, "tbProveedor")
            Dim buscar = CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button)

            proveedor.Text = ProveedorDos.ToString
            buscar.PerformClick()
            Application.DoEvents()
            Assert.Equal({Dos}, cuentas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray())

            proveedor.Text = "UNO " & Marca
            buscar.PerformClick()
            Application.DoEvents()
            Assert.Equal({Uno}, cuentas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray())
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' With more accounts than a page holds (50), the arrows and the first and last page buttons
    ''' move between the pages of the typed supplier's accounts.
    ''' </summary>
    <Fact>
    Public Sub LasCuentasSePaginan()
        Dim Nombre As String = "PAGINAS " & Now.Ticks
        Dim Ultima As Integer
        For i As Integer = 1 To 51
            Ultima = CompraACredito(Nombre, 10D * i, 1)
        Next
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProCuentasPorPagar")
            Dim cuentas = CType(Prueba046Catalogos.Caja(f, "dgvCuentasPorPagar"), DataGridView)
            Dim Pulsa = Sub(boton As String)
                            CType(Prueba046Catalogos.Caja(f, boton), Button).PerformClick()
                            Application.DoEvents()
                        End Sub
            Prueba046Catalogos.Caja(f, "tbProveedor").Text = Nombre
            Pulsa("btnBuscar")
            Assert.Equal(50, cuentas.Rows.Count)
            Assert.Equal("1", Prueba046Catalogos.Caja(f, "tbPagina").Text)
            Assert.Equal("2", Prueba046Catalogos.Caja(f, "tbPaginas").Text)

            Pulsa("btnAdelante")
            Assert.Equal(1, cuentas.Rows.Count)
            Assert.Equal(CStr(Ultima), CStr(cuentas.Rows(0).Cells(0).Value))
            Pulsa("btnAtras")
            Assert.Equal(50, cuentas.Rows.Count)
            Pulsa("btnFinal")
            Assert.Equal("2", Prueba046Catalogos.Caja(f, "tbPagina").Text)
            Assert.Equal(1, cuentas.Rows.Count)
            Pulsa("btnInicio")
            Assert.Equal(50, cuentas.Rows.Count)
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A cancelled account is listed in the cancelled tab once, also when it is looked up again.
    ''' </summary>
    <Fact>
    Public Sub UnaCuentaCanceladaSeListaUnaVez()
        Dim Nombre As String = "PROVEEDOR CANCELADO " & Now.Ticks
        Dim IdCompraE = CompraACredito(Nombre, 100D, 1)
        Consulta($"UPDATE AVI016CXP SET Cancelada = 1 WHERE IdCompraE = {IdCompraE}")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            Dim f = CuentasDe(mdi, Nombre)
            CType(Prueba046Catalogos.Caja(f, "TabFacturas"), TabControl).SelectedIndex = 3
            Application.DoEvents()
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim canceladas = CType(Prueba046Catalogos.Caja(f, "dgvCuentasCanceladas"), DataGridView)
            Assert.Equal({IdCompraE}, canceladas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToArray())
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The start-up's debt reminder (tbDisparaMSG set to "MCXC") counts in what is owed to suppliers
    ''' today a new debt due today.
    ''' </summary>
    <Fact>
    Public Sub ElAvisoDelArranqueSumaLoQueVenceHoy()
        CompraACredito("AVISO " & Now.Ticks, 100D, 1)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            Dim aviso = Prueba046Catalogos.Caja(mdi, "tbDisparaMSG")
            Dim Hoy = Function() As Decimal
                          Dim saldo As Decimal = -1
                          Prueba046Catalogos.CuandoAbra("frmMensaje",
                              Sub(m)
                                  saldo = CType(m, ALVIVIO.frmMensaje).SaldoPorPagarH
                                  m.Close()
                              End Sub)
                          aviso.Text = ""
                          aviso.Text = "MCXC"
                          Return saldo
                      End Function
            Dim Antes = Hoy()
            CompraACredito("AVISO " & Now.Ticks, 250D, 1)
            Assert.Equal(250D, Hoy() - Antes)
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
