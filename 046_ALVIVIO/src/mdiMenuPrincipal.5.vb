Imports CrystalDecisions.CrystalReports.Engine

Imports AVI7N.clsProcGenerales
Imports AVI7N.clsAVI7N

Imports ALVIVIO.My.Resources

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form
    '
    '
    Private Sub VenCotizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenCotizar.Click
        '
        Dim Cotizador As Integer = 0
        ' Typed as the quoter window; after VerificaSiHayCotizadoresAbiertos it is the open quoter
        ' whose settings are copied when at least one quoter already exists, and it stays Nothing
        ' otherwise.
        Dim frmCotizador As frmCotizador = Nothing
        ' These locals carry one set of printer and scale settings from whichever source the
        ' branch below uses, the setup dialog or an already open quoter, into the new quoter
        ' window, so both branches fill the same list.
        Dim ImpresoraT1 As Object = Nothing
        Dim TipoDeImpresoraTT As Object = Nothing
        ' A Boolean assigned Nothing holds False, so every flag starts off until one of the
        ' branches sets it.
        Dim ITT48 As Boolean = Nothing
        Dim ITT58 As Boolean = Nothing
        Dim ITT80 As Boolean = Nothing
        Dim ImpresoraT2 As Object = Nothing
        Dim TipoDeImpresoraMT As Object = Nothing
        Dim IEIMT As Boolean = Nothing
        Dim IMT48 As Boolean = Nothing
        Dim IMT58 As Boolean = Nothing
        Dim IMT80 As Boolean = Nothing
        Dim ImpresoraD As Object = Nothing
        Dim TipoDeImpresoraD As Object = Nothing
        Dim UsarBascula As Boolean = Nothing
        ' Puerto, Datos, Paridad and Handshake are Object, so whatever the source control returns
        ' is passed on to the new quoter unchanged.
        Dim Puerto As Object = Nothing
        Dim Baudrate As Integer = Nothing
        Dim Datos As Object = Nothing
        Dim Paridad As Object = Nothing
        Dim Handshake As Object = Nothing
        ' Ok starts False and, together with Cotizador > 0, decides whether a new quoter window is
        ' built at the end; a cancelled dialog leaves it False.
        Dim Ok As Boolean = False
        '
        FechaDeOperacion = Now
        '
        If VerificaSiHayCotizadoresAbiertos(Cotizador, frmCotizador) = 0 Then
            '
            'Si no hay cotizadores abiertos pedimos los parámetros del formulario de punto
            ' de venta.
            '
            gInstanciaDeCotizador = -1
            '
            Dim frmAbrirCotizador As New frmAbrirCotizador
            '
            With frmAbrirCotizador
                '
                .Text = "Abrir cotizador"
                '
                ' Cargamos los valores requeridos para el inicio del control.
                '
                .UcCotizacionConfiguracion1.SVR = gServer
                ' The configuration control needs the server, database, shared DGyCP data set,
                ' warehouse and group before IniciarControl runs, which is why these assignments
                ' come first.
                .UcCotizacionConfiguracion1.BDD = gBaseDeDatos
                .UcCotizacionConfiguracion1.DGyCP = dsDGyCP
                .UcCotizacionConfiguracion1.Almacen = gAlmacen
                ' The same program code "OC" is passed to the cash-register setup control below.
                .UcCotizacionConfiguracion1.Programa = "OC"
                .UcCotizacionConfiguracion1.Grupo = gGrupo
                '
                ' Y ahora sí invocamos el método IniciarControl.
                '
                .UcCotizacionConfiguracion1.IniciarControl()
                '
                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog blocks until the dialog closes, so the Salir check below reads the
                ' control's state at close, and the form is disposed only after all values have
                ' been copied out.
                .ShowDialog(Me)
                '
                If .UcCotizacionConfiguracion1.Salir = "A" Then
                    '
                    Ok = True
                    '
                    Cotizador = .UcCotizacionConfiguracion1.CotizadorSeleccionado
                    '
                    Dim Estatus As String = .UcCotizacionConfiguracion1.Estatus
                    '
                    ImpresoraT1 = .UcCotizacionConfiguracion1.ImpresoraT1
                    ' Every value is read from the dialog's control while the dialog still exists,
                    ' because frmAbrirCotizador.Dispose runs right after this With block.
                    TipoDeImpresoraTT = .UcCotizacionConfiguracion1.TipoDeImpresoraTT
                    ITT48 = .UcCotizacionConfiguracion1.ITT48
                    ITT58 = .UcCotizacionConfiguracion1.ITT58
                    ITT80 = .UcCotizacionConfiguracion1.ITT80
                    ImpresoraT2 = .UcCotizacionConfiguracion1.ImpresoraT2
                    TipoDeImpresoraMT = .UcCotizacionConfiguracion1.TipoDeImpresoraMT
                    IEIMT = .UcCotizacionConfiguracion1.IEIMT
                    IMT48 = .UcCotizacionConfiguracion1.IMT48
                    IMT58 = .UcCotizacionConfiguracion1.IMT58
                    IMT80 = .UcCotizacionConfiguracion1.IMT80
                    ImpresoraD = .UcCotizacionConfiguracion1.ImpresoraD
                    TipoDeImpresoraD = .UcCotizacionConfiguracion1.TipoDeImpresoraD
                    ' The scale flag and the serial settings below it are copied together, so the
                    ' new quoter gets the scale configuration chosen in the dialog even when
                    ' UsarBascula is False.
                    UsarBascula = .UcCotizacionConfiguracion1.UsarBascula
                    Puerto = .UcCotizacionConfiguracion1.Puerto
                    Baudrate = .UcCotizacionConfiguracion1.BaudRate
                    Datos = .UcCotizacionConfiguracion1.Datos
                    Paridad = .UcCotizacionConfiguracion1.Paridad
                    Handshake = .UcCotizacionConfiguracion1.Handshake
                    '
                Else
                    '
                    Ok = False
                    '
                End If
                '
            End With
            '
            frmAbrirCotizador.Dispose()
            '
        Else
            '
            'Si ya hay un cotizador abierto, obtenemos de él los valores requeridos.
            '
            'Recuperamos los valores que necesitamos de la instancia ya abierta del cotizador.
            '
            Cotizador = frmCotizador.UcCotizador1.Cotizador
            '
            ImpresoraT1 = frmCotizador.UcCotizador1.ImpresoraT1
            ' Reusing the open quoter's settings means a second quoter opens with the same quoter
            ' number and devices as the first, with no setup dialog shown.
            TipoDeImpresoraTT = frmCotizador.UcCotizador1.TipoDeImpresoraTT
            ITT48 = frmCotizador.UcCotizador1.ITT48
            ITT58 = frmCotizador.UcCotizador1.ITT58
            ITT80 = frmCotizador.UcCotizador1.ITT80
            ImpresoraT2 = frmCotizador.UcCotizador1.ImpresoraT2
            TipoDeImpresoraMT = frmCotizador.UcCotizador1.TipoDeImpresoraMT
            IEIMT = frmCotizador.UcCotizador1.IEIMT
            IMT48 = frmCotizador.UcCotizador1.IMT48
            IMT58 = frmCotizador.UcCotizador1.IMT58
            IMT80 = frmCotizador.UcCotizador1.IMT80
            ImpresoraD = frmCotizador.UcCotizador1.ImpresoraD
            TipoDeImpresoraD = frmCotizador.UcCotizador1.TipoDeImpresoraD
            UsarBascula = frmCotizador.UcCotizador1.UsarBascula
            Puerto = frmCotizador.UcCotizador1.Puerto
            Baudrate = frmCotizador.UcCotizador1.BaudRate
            Datos = frmCotizador.UcCotizador1.Datos
            Paridad = frmCotizador.UcCotizador1.Paridad
            ' This branch always sets Ok to True, so only a Cotizador value of zero or less can
            ' still stop the new window from opening.
            Handshake = frmCotizador.UcCotizador1.Handshake
            '
            Ok = True
            '
        End If
        '
        If Ok AndAlso Cotizador > 0 Then
            '
            Dim frmCotizador1 As New frmCotizador
            ' A new quoter form is created on every successful click, even when one is already
            ' open; the open one only supplies the settings.
            With frmCotizador1
                '
                With .UcCotizador1
                    '
                    .Servidor = gServer
                    ' Connection, warehouse, user and business settings come from the
                    ' application's globals, while FechaDeOperacion is the class field stamped
                    ' with Now at the start of this click.
                    .BaseDeDatos = gBaseDeDatos
                    .FechaDeOperacion = FechaDeOperacion
                    .Almacen = gAlmacen
                    .AlmacenNombre = gAlmacenNombre
                    .Cotizador = Cotizador
                    .MonedaNacional = gMonedaNacional
                    .DGyCP = dsDGyCP
                    ' The user name is trimmed here and again in the title, so padding from the
                    ' stored name never reaches the control or the caption.
                    .NombreDeUsuario = gNombre.Trim
                    .ManejaSistemaDePuntos = ManejaSistemaDePuntos
                    .Usuario = gUsuario
                    .Password = gPassword
                    .Prefijo = Prefijo
                    .RutaDeReportes = RutaDeReportes
                    .VigenciaDeCotizacionesEnDias = VigenciaDeCotizacionesEnDias
                    ' The generic customer, quote validity days, report path and prefix are shared
                    ' values, so every quoter window receives the same ones.
                    .ClienteGenerico = ClienteGenerico
                    '
                    .ImpresoraT1 = ImpresoraT1
                    ' Printer and scale settings follow, taken from the locals filled by whichever
                    ' branch ran above.
                    .TipoDeImpresoraTT = TipoDeImpresoraTT
                    .ITT48 = ITT48
                    .ITT58 = ITT58
                    .ITT80 = ITT80
                    .ImpresoraT2 = ImpresoraT2
                    .TipoDeImpresoraMT = TipoDeImpresoraMT
                    .IEIMT = IEIMT
                    .IMT48 = IMT48
                    .IMT58 = IMT58
                    .IMT80 = IMT80
                    .ImpresoraD = ImpresoraD
                    .TipoDeImpresoraD = TipoDeImpresoraD
                    .UsarBascula = UsarBascula
                    .Puerto = Puerto
                    .BaudRate = Baudrate
                    .Datos = Datos
                    .Paridad = Paridad
                    .Handshake = Handshake
                    '
                End With
                '
                .UcCotizador1.LecturasYAsignacionesIniciales()
                ' All properties are assigned before these three startup calls, and they run in
                ' this fixed order after the configuration is complete.
                .UcCotizador1.ControlesEnInicioDeOperacion()
                .UcCotizador1.CargarPelicula()
                '
                gInstanciaDeCotizador += 1
                '
                Dim Instancia As Object
                '
                If gInstanciaDeCotizador > 0 Then
                    ' gInstanciaDeCotizador is reset to -1 when no quoter was open, so the first
                    ' window gets 0 and is PRINCIPAL; a second click while it is open raises it to
                    ' 1 and Format(1, "00") gives "VIRTUAL 01".
                    Instancia = "VIRTUAL " & Format(gInstanciaDeCotizador, "00")
                Else
                    ' Only the first window after a reset is labelled PRINCIPAL.
                    Instancia = "PRINCIPAL"
                End If
                '
                .Text = ("COTIZADOR " & Instancia) _
                & " " & "USUARIO:[" & gNombre.ToUpper.Trim & "] " _
                & "FECHA DE OPERACION." & "[" & Format(FechaDeOperacion, "yyyy-MM-dd") & "]"
                '
                .Tag = gInstanciaDeCotizador
                ' The instance number is stored in Tag for later identification. The quoter form
                ' gets no MdiParent, so it opens as a separate maximized window rather than inside
                ' this menu.
                .WindowState = FormWindowState.Maximized
                ' gCotizadorAbierto is set only after Show, so it is raised only when a quoter
                ' window was actually created.
                .Show()
                '
                gCotizadorAbierto = True
                '
            End With
            '
        End If
        '
        Exit Sub
        '
    End Sub
    '
    '
    Private Sub VenOperarCaja_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles VenOperarCaja.Click
        '
        Dim FechaDeOperacion As Date = Nothing
        ' FechaDeOperacion here is a local that hides the class field, so opening a cash register
        ' never changes the date that quoters use.
        Dim NumeroDeCaja As Integer = 0
        ' After VerificaSiHayCajasAbiertas this holds the open cash-register window whose settings
        ' are reused, and it stays Nothing when none is open.
        Dim frmCaja As frmCaja = Nothing
        Dim ImpresoraT1 As Object = Nothing
        Dim ITT48 As Boolean = Nothing
        Dim ITT58 As Boolean = Nothing
        Dim ITT80 As Boolean = Nothing
        ' The MAC values and the USB VendorId and ProductId exist only in the cash-register path;
        ' the quoter path has none of them.
        Dim ITTMAC As Object = Nothing
        Dim ImpresoraT2 As Object = Nothing
        Dim IEIMT As Boolean = Nothing
        Dim IMT48 As Boolean = Nothing
        Dim IMT58 As Boolean = Nothing
        Dim IMT80 As Boolean = Nothing
        Dim IMTMAC As Object = Nothing
        Dim ImpresoraD As Object = Nothing
        Dim IDMAC As Object = Nothing
        Dim UsarBascula As Boolean = Nothing
        Dim Puerto As Object = Nothing
        Dim VendorId As Integer = Nothing
        Dim ProductId As Integer = Nothing
        Dim Baudrate As Integer = Nothing
        Dim Datos As Object = Nothing
        ' StopBits is read as StopBits from the setup control but as NStopBits from an open cash
        ' register, and it is written back to NStopBits.
        Dim StopBits As Integer = Nothing
        Dim Paridad As Object = Nothing
        Dim Handshake As Object = Nothing
        ' Ok gates both the opening-float dialog and the creation of the cash-register window.
        Dim Ok As Boolean = False
        '
        If VerificaSiHayCajasAbiertas(NumeroDeCaja, FechaDeOperacion, frmCaja) = 0 Then
            '
            'Si no hay cajas abiertas pedimos los parámetros del formulario de punto
            ' de venta.
            '
            gInstanciaDeCaja = -1
            '
            Dim frmAbrirCaja As New frmAbrirCaja
            '
            With frmAbrirCaja
                '
                .Text = "Abrir caja"
                '
                ' Cargamos los valores requeridos para el inicio del control.
                '
                .UcPuntoDeVentaConfiguracion1.SVR = gServer
                ' The control is given Now as the operation date, and the date used afterwards is
                ' read back from it once the dialog closes.
                .UcPuntoDeVentaConfiguracion1.BDD = gBaseDeDatos
                .UcPuntoDeVentaConfiguracion1.DGyCP = dsDGyCP
                .UcPuntoDeVentaConfiguracion1.FechaDeOperacion = Now
                .UcPuntoDeVentaConfiguracion1.Almacen = gAlmacen
                .UcPuntoDeVentaConfiguracion1.Programa = "OC"
                ' As in the quoter path, IniciarControl runs only after every input property is
                ' assigned.
                .UcPuntoDeVentaConfiguracion1.Grupo = gGrupo
                '
                ' Y ahora sí invocamos el método IniciarControl.
                '
                .UcPuntoDeVentaConfiguracion1.IniciarControl()
                '
                .StartPosition = FormStartPosition.CenterScreen
                ' The dialog blocks, so NumeroDeCaja and the device settings are read only after
                ' the user accepts or cancels.
                .ShowDialog(Me)
                '
                If .UcPuntoDeVentaConfiguracion1.Salir = "A" Then
                    '
                    Ok = True
                    '
                    FechaDeOperacion = .UcPuntoDeVentaConfiguracion1.FechaDeOperacion
                    '
                    NumeroDeCaja = .UcPuntoDeVentaConfiguracion1.CajaSeleccionada
                    '
                    Dim Estatus As String = .UcPuntoDeVentaConfiguracion1.Estatus
                    '
                    Dim MostrarImpresion As Boolean = .UcPuntoDeVentaConfiguracion1.MostrarImpresion
                    '
                    ImpresoraT1 = .UcPuntoDeVentaConfiguracion1.ImpresoraT1
                    ' Values declared inside this block exist only here and are not passed to the
                    ' cash-register window below.
                    Dim TipoDeImpresoraTT As Object = .UcPuntoDeVentaConfiguracion1.TipoDeImpresoraTT
                    Dim DescripcionTT As Object = .UcPuntoDeVentaConfiguracion1.DescripcionTT
                    Dim MembreteTT As Object = .UcPuntoDeVentaConfiguracion1.MembreteTT
                    Dim LeyendaTT As Object = .UcPuntoDeVentaConfiguracion1.LeyendaTT
                    Dim EAITT As Boolean = .UcPuntoDeVentaConfiguracion1.EAITT
                    ITT48 = .UcPuntoDeVentaConfiguracion1.ITT48
                    ITT58 = .UcPuntoDeVentaConfiguracion1.ITT58
                    ITT80 = .UcPuntoDeVentaConfiguracion1.ITT80
                    ' ITTMAC, IMTMAC and IDMAC are copied alongside their printers and passed on
                    ' to the cash-register control.
                    ITTMAC = .UcPuntoDeVentaConfiguracion1.ITTMAC
                    '
                    ImpresoraT2 = .UcPuntoDeVentaConfiguracion1.ImpresoraT2
                    Dim TipoDeImpresoraMT As Object = .UcPuntoDeVentaConfiguracion1.TipoDeImpresoraMT
                    Dim DescripcionMT As Object = .UcPuntoDeVentaConfiguracion1.DescripcionMT
                    Dim MembreteMT As Object = .UcPuntoDeVentaConfiguracion1.MembreteMT
                    Dim LeyendaMT As Object = .UcPuntoDeVentaConfiguracion1.LeyendaMT
                    IEIMT = .UcPuntoDeVentaConfiguracion1.IEIMT
                    Dim EAIMT As Boolean = .UcPuntoDeVentaConfiguracion1.EAIMT
                    IMT48 = .UcPuntoDeVentaConfiguracion1.IMT48
                    IMT58 = .UcPuntoDeVentaConfiguracion1.IMT58
                    IMT80 = .UcPuntoDeVentaConfiguracion1.IMT80
                    IMTMAC = .UcPuntoDeVentaConfiguracion1.IMTMAC
                    '
                    ImpresoraD = .UcPuntoDeVentaConfiguracion1.ImpresoraD
                    Dim TipoDeImpresoraD As Object = .UcPuntoDeVentaConfiguracion1.TipoDeImpresoraD
                    IDMAC = .UcPuntoDeVentaConfiguracion1.IDMAC
                    '
                    UsarBascula = .UcPuntoDeVentaConfiguracion1.UsarBascula
                    Puerto = .UcPuntoDeVentaConfiguracion1.Puerto
                    ' VendorId and ProductId are copied with the serial settings, so the cash
                    ' register receives both sets of scale parameters.
                    VendorId = .UcPuntoDeVentaConfiguracion1.VendorId
                    ProductId = .UcPuntoDeVentaConfiguracion1.ProductId
                    Baudrate = .UcPuntoDeVentaConfiguracion1.BaudRate
                    Datos = .UcPuntoDeVentaConfiguracion1.Datos
                    StopBits = .UcPuntoDeVentaConfiguracion1.StopBits
                    Paridad = .UcPuntoDeVentaConfiguracion1.Paridad
                    ' The printer check runs only after all values are copied, and a failure
                    ' leaves the copied values in place but sets Ok to False.
                    Handshake = .UcPuntoDeVentaConfiguracion1.Handshake
                    '
                    If (String.IsNullOrWhiteSpace(ImpresoraT1) Or ImpresoraT1 Is DBNull.Value) _
                    And (String.IsNullOrWhiteSpace(ImpresoraT2) Or ImpresoraT2 Is DBNull.Value) _
                    And (String.IsNullOrWhiteSpace(ImpresoraD) Or ImpresoraD Is DBNull.Value) _
                    Then
                        ' The warning appears only when all three printers are empty or DBNull;
                        ' for example, ImpresoraT1 set and both others blank passes the check.
                        Call MsgBox("La caja no tiene asignada al menos una impresora de" _
                        & " Tickets. Asigne una y continue.", MsgBoxStyle.Exclamation, "SIN IMPRESORA")
                        ' Clearing Ok here also skips the opening-float dialog, since that dialog
                        ' is shown only when Ok is True.
                        Ok = False
                    End If
                    '
                Else
                    '
                    Ok = False
                    '
                End If
                '
            End With
            '
            frmAbrirCaja.Dispose()
            '
            If Ok AndAlso NumeroDeCaja > 0 Then
                '
                Dim frmFondoDeCaja As New frmFondoDeCaja
                ' The opening cash float is asked for only when a cash register is newly set up,
                ' never when settings are reused from an already open one.
                With frmFondoDeCaja
                    '
                    With .UcFondoDeCaja1
                        '
                        .Almacen = gAlmacen
                        ' The float control receives the same cash register, date, warehouse and
                        ' connection chosen in the setup dialog.
                        .Caja = NumeroDeCaja
                        .FechaDeOperacion = FechaDeOperacion
                        .Servidor = gServer
                        .BaseDeDatos = gBaseDeDatos
                        '
                    End With
                    '
                    .UcFondoDeCaja1.IniciarControl()
                    '
                    .StartPosition = FormStartPosition.CenterScreen
                    ' The dialog blocks, so TotalEfectivo below holds the total entered when it
                    ' closes.
                    .ShowDialog(Me)
                    '
                    If .UcFondoDeCaja1.TotalEfectivo <= 0 Then
                        ' A total of zero or less, for example closing the dialog without entering
                        ' any cash, cancels opening the cash register.
                        Ok = False
                    End If
                    '
                End With
                '
                frmFondoDeCaja.Dispose()
                '
            End If
            '
        Else
            '
            'Si ya hay una caja abierta, obtenemos de ella los valores requeridos.
            '
            'Recuperamos los valores que necesitamos de la instancia ya abierta de Caja.
            '
            FechaDeOperacion = frmCaja.UcCaja1.FechaDeOperacion
            '
            NumeroDeCaja = frmCaja.UcCaja1.Caja
            '
            ImpresoraT1 = frmCaja.UcCaja1.ImpresoraT1
            ' An open cash register supplies the date and cash-register number as well as the
            ' devices, so additional windows work on the same cash register and date as the first.
            ITT48 = frmCaja.UcCaja1.ITT48
            ITT58 = frmCaja.UcCaja1.ITT58
            ITT80 = frmCaja.UcCaja1.ITT80
            ITTMAC = frmCaja.UcCaja1.ITTMAC
            '
            ImpresoraT2 = frmCaja.UcCaja1.ImpresoraT2
            IEIMT = frmCaja.UcCaja1.IEIMT
            IMT48 = frmCaja.UcCaja1.IMT48
            IMT58 = frmCaja.UcCaja1.IMT58
            IMT80 = frmCaja.UcCaja1.IMT80
            IMTMAC = frmCaja.UcCaja1.IMTMAC
            '
            ImpresoraD = frmCaja.UcCaja1.ImpresoraD
            IDMAC = frmCaja.UcCaja1.IDMAC
            '
            UsarBascula = frmCaja.UcCaja1.UsarBascula
            Puerto = frmCaja.UcCaja1.Puerto
            VendorId = frmCaja.UcCaja1.VendorId
            ProductId = frmCaja.UcCaja1.ProductId
            Baudrate = frmCaja.UcCaja1.BaudRate
            Datos = frmCaja.UcCaja1.Datos
            StopBits = frmCaja.UcCaja1.NStopBits
            Paridad = frmCaja.UcCaja1.Paridad
            ' Like the quoter path, this branch always sets Ok to True without asking for a float
            ' again.
            Handshake = frmCaja.UcCaja1.Handshake
            '
            Ok = True
            '
        End If
        '
        If Ok AndAlso NumeroDeCaja > 0 Then
            '
            'De aquí en adelante solo tomamos el valor de la variable NumeroDeCaja,
            ' ya que los demas son los mismos para todos los cajeros.
            '
            Dim frmCaja1 As New frmCaja
            '
            With frmCaja1
                '
                With .UcCaja1
                    '
                    .Servidor = gServer
                    ' The date passed is the one read from the setup control or the open cash
                    ' register, not the class field used by quoters.
                    .BaseDeDatos = gBaseDeDatos
                    .FechaDeOperacion = FechaDeOperacion
                    .Almacen = gAlmacen
                    ' AlmacenNombre is trimmed here but passed untrimmed to the quoter and the
                    ' cash-cut list.
                    .AlmacenNombre = gAlmacenNombre.Trim
                    .Caja = NumeroDeCaja
                    .MonedaNacional = gMonedaNacional
                    .DGyCP = dsDGyCP
                    .NombreDeUsuario = gNombre.Trim
                    .ManejaSistemaDePuntos = ManejaSistemaDePuntos
                    ' VersionDeDemostracion receives gFacturacionDePrueba, and VersionFactura is
                    ' passed only to cash-register windows.
                    .VersionDeDemostracion = gFacturacionDePrueba
                    .Usuario = gUsuario
                    .Password = gPassword
                    .Prefijo = Prefijo
                    .RutaDeReportes = RutaDeReportes
                    .VigenciaDeCotizacionesEnDias = VigenciaDeCotizacionesEnDias
                    .ClienteGenerico = ClienteGenerico
                    .VersionFactura = VersionFactura
                    '
                    .ImpresoraT1 = ImpresoraT1
                    ' Only the printer names, flags and MAC values are passed; the printer types,
                    ' descriptions, letterheads and legends read in the setup branch are not.
                    .ITT48 = ITT48
                    .ITT58 = ITT58
                    .ITT80 = ITT80
                    .ITTMAC = ITTMAC
                    .ImpresoraT2 = ImpresoraT2
                    .IEIMT = IEIMT
                    .IMT48 = IMT48
                    .IMT58 = IMT58
                    .IMT80 = IMT80
                    .IMTMAC = IMTMAC
                    '
                    .ImpresoraD = ImpresoraD
                    .IDMAC = IDMAC
                    '
                    .UsarBascula = UsarBascula
                    .Puerto = Puerto
                    ' The cash register receives both the USB identifiers and the serial
                    ' parameters, with StopBits set through NStopBits.
                    .VendorId = VendorId
                    .ProductId = ProductId
                    .BaudRate = Baudrate
                    .Datos = Datos
                    .NStopBits = StopBits
                    .Paridad = Paridad
                    .Handshake = Handshake
                    '
                End With
                '
                .UcCaja1.LecturasYAsignacionesIniciales()
                ' The startup calls run in the same order as for the quoter, after every property
                ' of UcCaja1 is set.
                .UcCaja1.ControlesEnInicioDeOperacion()
                .UcCaja1.CargarPelicula()
                '
                gInstanciaDeCaja += 1
                '
                Dim Instancia As Object
                '
                If gInstanciaDeCaja > 0 Then
                    ' gInstanciaDeCaja follows the same pattern as the quoter counter: -1 after a
                    ' reset, 0 for PRINCIPAL, then VIRTUAL 01, VIRTUAL 02 and so on.
                    Instancia = "VIRTUAL " & Format(gInstanciaDeCaja, "00")
                Else
                    ' The title pads the cash-register number to three digits, so cash register 7
                    ' shows as "CAJA 007".
                    Instancia = "PRINCIPAL"
                End If
                '
                .Text = ("CAJA " & Format(NumeroDeCaja, "000") & " ") _
                & Instancia & " " & "USUARIO:[" & gNombre.ToUpper.Trim & "] " _
                & "FECHA DE OPERACION" & ":" & "[" & Format(FechaDeOperacion, "yyyy-MM-dd") & "]"
                '
                .NumeroDeCaja = NumeroDeCaja
                ' The number and date are also stored on the form itself, apart from its control,
                ' together with the instance number in Tag.
                .FechaDeOperacion = FechaDeOperacion
                .Tag = gInstanciaDeCaja
                ' As with the quoter, no MdiParent is set, so the cash register opens as its own
                ' maximized window.
                .WindowState = FormWindowState.Maximized
                .Show()
                '
            End With
            '
        End If
        '
        Exit Sub
        '
    End Sub
    '
    '
    Private Sub VenCerrarCaja_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenCerrarCaja.Click
        '
    End Sub
    '
    '
    Private Sub VenNDCNotasDeCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenNDCDevolucion.Click
        '
        NotasDeCreditoCliente()
        '
    End Sub
    '
    Private Sub VenNDCReportesDeNotasDeCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenNDCReportesDeNotasDeCredito.Click
        '
    End Sub
    '
    Private Sub VenAACAbonarCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles VenAACAbonarCredito.Click
        '
        CuentasPorCobrar()
        '
    End Sub
    '

    ''' <summary>
    ''' KeyData holds the whole key combination, so only plain Alt+C, Alt+O or Alt+P match.
    ''' Alt+Shift+C, for instance, falls through and does nothing.
    ''' </summary>
    Private Sub mdiMenuPrincipal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Alt Or Keys.C
                VenCotizar_Click(sender, e)

            Case Keys.Alt Or Keys.O
                VenOperarCaja_Click(sender, e)

            Case Keys.Alt Or Keys.P
                ProProCatalogo_Click(sender, e)

        End Select
    End Sub

End Class
