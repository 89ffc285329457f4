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
    '
    '
    Private Sub VenCerrarCaja_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenCerrarCaja.Click
        '
    End Sub
    '
    '

    '
    Private Sub VenNDCReportesDeNotasDeCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenNDCReportesDeNotasDeCredito.Click
        '
    End Sub
    '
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
