Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Path
Imports clsAVI7N
Imports clsProcGenerales
Imports clsConfiguraEntorno

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the currencies and exchange rates for the operation date from the current server and
    ''' database, then selects the first entry. The fill must leave at least one item, because
    ''' setting index 0 on an empty combo throws.
    ''' </summary>
    Private Sub tsbtnTipoDeCambio_Click(sender As Object, e As EventArgs) Handles tsbtnTipoDeCambio.Click
        If IsNothing(FechaDeOperacion) Then
            FechaDeOperacion = Now
        End If
        LLenarComboMonedasYTDC(gBaseDeDatos, gServer, FechaDeOperacion, cmbTiposDeCambio)
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' DoEvents lets the splash screen paint before the long, blocking start-up runs on the UI
    ''' thread.
    ''' </summary>
    Private Sub mdiMenuPrincipal_Load(sender As Object, e As EventArgs) Handles Me.Load
        FrmSplash.Show()
        FrmSplash.BringToFront()
        Application.DoEvents()

        ' The path is relative, so the check looks in the process's current directory. When the
        ' file is missing, the local SQLite database and its product index are created before
        ' anything else.
        Dim RutaBase As String = "AVI7Lite.db"
        Dim mSQLite As clsAVI7NL.clsSQLite = New clsAVI7NL.clsSQLite
        Dim mProductos As clsAVI7NL.clsMantProductos = New clsAVI7NL.clsMantProductos

        If Not My.Computer.FileSystem.FileExists(RutaBase) Then
            mSQLite.CreaBaseDeDatosSqlLite()
            mSQLite.CreaIndiceAVIL014PRO()
        End If
        ' IniciarPrograma must run before VerificaContenidoProductos, because it sets gBaseDeDatos
        ' and gServer. It also ends the process on any start-up failure, so the later lines run
        ' only after a successful sign-in.
        IniciarPrograma()
        mProductos.VerificaContenidoProductos(gBaseDeDatos, gServer)
        ' Any error while disposing the splash screen is ignored so the load can continue.
        Try
            FrmSplash.Dispose()
        Catch ex As Exception

        End Try

        If IsNothing(FechaDeOperacion) Then
            FechaDeOperacion = Now
        End If
        LLenarComboMonedasYTDC(gBaseDeDatos, gServer, FechaDeOperacion, cmbTiposDeCambio)
        cmbTiposDeCambio.SelectedIndex = 0

        AcomodaMensaje()

        ' GetSetting returns text, which is converted to Boolean here. The default True shows the
        ' toolbar until the user saves a different choice.
        Dim blnValor As Boolean = True
        blnValor = GetSetting("AVI7", "CNFG", "VBE", True)
        HerrVerBarraDeEstado.Checked = blnValor
        ToolStrip1.Visible = HerrVerBarraDeEstado.Checked
    End Sub

    ''' <summary>
    ''' The label is visible only when its trimmed text is non-empty, and it is right-aligned with a
    ''' 50-pixel margin. For example, a form 1024 wide and a label 200 wide give Left = 1024 - 250 =
    ''' 774.
    ''' </summary>
    Private Sub lblMensaje_TextChanged(sender As Object, e As EventArgs) Handles lblMensaje.TextChanged
        If lblMensaje.Text.Trim.Length > 0 Then
            lblMensaje.Visible = True
        Else
            lblMensaje.Visible = False
        End If
        lblMensaje.Left = Me.Width - (lblMensaje.Width + 50)
    End Sub

    ''' <summary>
    ''' Runs the start-up chain in order: network warning, update check, window title, configuration
    ''' (Inicio), database access, general data, login, Main2, code structure and daily cache. Each
    ''' step runs only when the previous one left Resultado at 0.
    ''' </summary>
    Private Sub IniciarPrograma()
        Dim Datos As OleDbDataReader = Nothing
        Dim Resultado As Integer = 0
        Dim FormaLogin As New frmLogin

        Dim Version As Object = Nothing
        Dim VerUnica As Object = Nothing
        Dim VersionId As Object = Nothing

        Dim VMayor As Integer = 0
        Dim VMenor As Integer = 0
        Dim VBuild As Integer = 0
        Dim VRevision As Integer = 0

        CheckForIllegalCrossThreadCalls = False

        Cursor = Cursors.WaitCursor

        ' A missing network only triggers a warning; start-up continues afterwards.
        If My.Computer.Network.IsAvailable = False Then
            FrmSplash.Hide()
            MsgBox("No se tiene conexion a una red de datos. Verifique su conexión a internet", vbCritical, "SIN CONEXIÓN A INTERNET")
        End If

        Try
            ' Sets the temp folder's attributes to Normal, ignoring any failure.
            System.IO.File.SetAttributes(System.IO.Path.GetTempPath, IO.FileAttributes.Normal)
        Catch ex As Exception

        End Try

        ' When an update exists, the form is hidden while ActualizarSistema runs. If
        ' gActualizandoSistema is then set, the process ends immediately.
        If VerificaSiExisteActualizacion(Version, VerUnica, VersionId, VMayor, VMenor, VBuild, VRevision) Then
            Visible = False
            Cursor = Cursors.Default
            Resultado = ActualizarSistema(Version, VerUnica, VersionId)
            If gActualizandoSistema Then
                End
            End If
        Else
            Visible = True
        End If

        VersionAVI7 = CStr(VMayor).Trim & "." & CStr(VMenor).Trim & "." & CStr(VBuild).Trim & "." & CStr(VRevision).Trim
        Me.Text = "AVI7. Version: " & VersionAVI7.Trim

        Resultado = Inicio()

        If Resultado = 0 Then
            Resultado = VerificaAccesoABaseDeDatos()
            ' A result of 98 means the local version is higher than the server's. It is only
            ' reported to the user and then treated as success.
            If Resultado = 98 Then
                MsgBox("La version local es superior al servidor de SYRALOR.")
                Resultado = 0
            End If
            If Resultado = 0 Then
                ' The general data set is loaded before login because the login form receives it
                ' through DGyCP.
                dsDGyCP = oMantGenerales.DSConsultaDatosGenerales(gBaseDeDatos, gServer)

                FormaLogin.BaseDeDatos = gBaseDeDatos
                FormaLogin.Servidor = gServer

                FormaLogin.DGyCP = dsDGyCP
                Cursor = Cursors.Default
                FormaLogin.ShowDialog(Me)
                'Si ingresa pro parámetro
                If gUsuario > "" And gNombre > "" Then
                    gAlmacen = FormaLogin.Almacen
                    gAlmacenNombre = FormaLogin.AlmacenNombre

                    Resultado = Main2()
                    If Resultado = 0 Then
                        BringToFront()
                        CierreDesdeConsola = False
                        ' The form stays disabled while the code structure and the cache are
                        ' prepared, and is enabled again at the end of this block.
                        Enabled = False

                        ' If "FDO" is missing or cannot be parsed, TryParse leaves
                        ' DateTime.MinValue, whose year is 1. That value selects the first-run
                        ' branch below.
                        Date.TryParse(GetSetting("AVI7", "CNFG", "FDO", Nothing), FechaDeOperacion)
                        ' "EGDC" defaults to 0, which skips this step. For a positive value, the
                        ' six UsarTablaN columns of the first matching row are copied to globals;
                        ' when there is no row, the globals keep their previous values.
                        gEstructuraGDC = CInt(GetSetting("AVI7", "CNFG", "EGDC", CStr(0)))
                        If gEstructuraGDC > 0 Then
                            Datos = oMantHCGDC.DatosEstructuraDeCodigo(gBaseDeDatos, gServer, gEstructuraGDC)
                            If Datos.HasRows Then
                                Datos.Read()
                                gTablaN1 = Datos("UsarTablaN1").ToString.Trim
                                gTablaN2 = Datos("UsarTablaN2").ToString.Trim
                                gTablaN3 = Datos("UsarTablaN3").ToString.Trim
                                gTablaN4 = Datos("UsarTablaN4").ToString.Trim
                                gTablaN5 = Datos("UsarTablaN5").ToString.Trim
                                gTablaN6 = Datos("UsarTablaN6").ToString.Trim
                            End If
                            Datos.Close()
                        End If

                        ' The cache is rebuilt and today's date saved when there is no saved date
                        ' (year 1) or when the saved day differs from today, for example
                        ' yesterday. On the same day, the tables are read back from the XML files.
                        If IsDate(FechaDeOperacion) Then
                            If DatePart(DateInterval.Year, FechaDeOperacion) = 1 Then
                                CrearTablasYArchivosXML(dsDGyCP)
                                FechaDeOperacion = Now
                                SaveSetting("AVI7", "CNFG", "FDO", Format(FechaDeOperacion, "yyyy-MM-dd"))
                            Else
                                If Format(FechaDeOperacion, "yyyy-MM-dd") <> Format(Now, "yyyy-MM-dd") Then
                                    CrearTablasYArchivosXML(dsDGyCP)
                                    FechaDeOperacion = Now
                                    SaveSetting("AVI7", "CNFG", "FDO", Format(Now, "yyyy-MM-dd"))
                                Else
                                    LeerXMLyLlenarDataSet(dsDGyCP)
                                End If
                            End If
                        Else
                            FechaDeOperacion = Now
                            CrearTablasYArchivosXML(dsDGyCP)
                            SaveSetting("AVI7", "CNFG", "FDO", Format(Now, "yyyy-MM-dd"))
                        End If

                        Enabled = True
                        Autentificando = True
                    End If
                Else
                    'Error= Usuario ó contraseña incorrectos
                    Resultado = 99
                End If
            Else
                Resultado = Resultado 'Error; No puede accesar a la base de datos, o no existe la base de datos
            End If
        End If

        ' Any positive code other than 99 is shown to the user before the process ends. Code 99, a
        ' failed login, ends it silently.
        If Resultado > 0 Then
            If Resultado <> 99 Then
                MsgBox("Resultado en Iniciar Programa: " & CStr(Resultado).Trim)
            End If
            End
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the configuration file through PPPVDOP and sets the server and database globals. Every
    ''' path that reaches Return has Resultado = 0; all other outcomes end the process inside this
    ''' function.
    ''' </summary>
    Private Function Inicio() As Integer
        Dim Resultado As Integer = 0
        Dim NProBCke As String = ""

        If System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "avicnfg.cfg")) Then
            Resultado = PPPVDOP() 'Principal Desenscripta
            If Resultado = 0 Then
                '** La configuracion pudo ser cargada y es correcta
                gServer = SRV & "\" & INS & "," & PTO
                If Trim(INS) = "" Then
                    gServer = SRV & "," & PTO
                    SaveSetting("AVI7", "CNFG", "SVR", gServer.Trim)
                End If
                gBaseDeDatos = BDD.trim
            ElseIf Resultado = 1 Then
                'SE borra el archivo de configuracion
                System.IO.File.Delete(Application.StartupPath & "\avicnfg.cfg")
            ElseIf Resultado = 2 Then
                'La licencia es una licencia vencida
                System.IO.File.Delete(Application.StartupPath & "\avicnfg.cfg")
            ElseIf Resultado = 3 Then
                'Los datos del archivo avicnfg.cfg no corresponden a la instalacion actual
                With frmConfAcceso
                    ' Result 3 means the file does not match this installation. The access form is
                    ' prefilled with the file's values and LICDEF set to True, and after the
                    ' dialog the program ends so the next start reads the new file.
                    .UcConfiguraAcceso1.NDP = NDP
                    .UcConfiguraAcceso1.SRV = SRV
                    .UcConfiguraAcceso1.INS = INS
                    .UcConfiguraAcceso1.PTO = PTO
                    .UcConfiguraAcceso1.BDD = BDD
                    .UcConfiguraAcceso1.LICDEF = True
                    .UcConfiguraAcceso1.MuestraLaInformacionRecopilada()
                    Try
                        frmIntro.Dispose()
                    Catch ex As Exception
                    End Try
                    .ShowDialog()
                End With
                End     'SE sale de la aplicación para que pueda funcionar con el nuvo archivo de configuracion
            End If
        Else
            'No ha sido configurado, ó el archivo ha sido borrado.
            NProBCke = GetSetting("AVI7", "CNFG", "NPRO", "")
            ' The saved NPRO key must be exactly 23 characters after trimming. With such a key and
            ' no file, this block is skipped, Resultado stays 0, and the outcome depends on
            ' whether gServer and gBaseDeDatos are already filled.
            If NProBCke.Trim = "" Or Len(NProBCke.Trim) <> 23 Then
                ' The main window is minimized so the configuration dialog is the only thing in
                ' view.
                Me.WindowState = FormWindowState.Minimized
                With frmConfAcceso
                    .UcConfiguraAcceso1.NDP = ""
                    .UcConfiguraAcceso1.SRV = ""
                    .UcConfiguraAcceso1.INS = ""
                    .UcConfiguraAcceso1.PTO = ""
                    .UcConfiguraAcceso1.BDD = ""
                    .UcConfiguraAcceso1.TDA = ""
                    .UcConfiguraAcceso1.FL = ""
                    .UcConfiguraAcceso1.LICDEF = False
                    .UcConfiguraAcceso1.MuestraLaInformacionRecopilada()
                    Try
                        frmIntro.Dispose()
                    Catch ex As Exception
                    End Try
                    .ShowDialog()

                    ' The key is saved, and the program asks for a restart and ends, only when the
                    ' server and database are filled and the licence reports "OK". Any other
                    ' outcome yields 1.
                    If .UcConfiguraAcceso1.pServidor > "" And .UcConfiguraAcceso1.pBaseDeDatos > "" And .UcConfiguraAcceso1.pLicenciaOK = "OK" Then
                        NProBCke = .UcConfiguraAcceso1.NDP
                        SaveSetting("AVI7", "CNFG", "NPRO", NProBCke.Trim)
                        MsgBox("La licencia ha sido actualizada. Ejecute nuevamente el programa, e ingrese.", vbCritical, "CONFIGURACION DE LICENCIA CORRECTA")
                        End
                    Else
                        Resultado = 1 'La licencia ó la configuración Introducida no es correcta
                    End If

                End With
                frmConfAcceso.Dispose()
            End If
        End If

        ' Results 1 and 2 (configuration file deleted) and a rejected setup all arrive here
        ' non-zero, show the message and end the process.
        If Resultado = 0 Then
            If gServer > "" And gBaseDeDatos > "" Then
                'ESTO SON CONFIGURACIONES INICIALES.  SE PUEDEN LLEVAR A LA OPCIÓN MULTIUSUARIOS
                Try
                    ToolStrip1.Visible = HerrVerBarraDeEstado.Checked
                Catch ex As Exception
                End Try

                Try
                    ' The wallpaper path comes from the "PapelTapiz" setting, defaulting to a JPEG
                    ' in the startup folder. A missing or unreadable image leaves the form without
                    ' a background, and Zoom keeps the image's aspect ratio.
                    BackgroundImage = Image.FromFile(GetSetting("AVI7", "CNFG", "PapelTapiz", System.IO.Path.Combine(Application.StartupPath, "TapizSyraLor.jpg")))
                    BackgroundImageLayout = ImageLayout.Zoom
                Catch ex As Exception
                End Try
                SendToBack()
            Else
                MsgBox("La configuracion inicial no ha sido realizada. El programa terminará.", vbCritical, "CONFIGURACION INICIAL")
                End
            End If
        Else
            MsgBox("La configuracion inicial no ha sido realizada. El programa terminará.", vbCritical, "CONFIGURACION INICIAL")
            End
        End If
        Return Resultado
    End Function

#Region "Procedimientos para la Auditoría del Sistema"
#End Region

    Private Function Main2() As Int32
        Dim iParametros As Integer = 0
        Dim MAddendas As New clsMantAddendas
        Dim MSAT As New clsALVIVIO.clsMantSAT
        Dim mConfiguracion As Object
        Dim drParametros As OleDbDataReader

        mConfiguracion = GetSetting("AVI7", "CNFG", "PapelTapiz")
        If mConfiguracion.ToString.Trim.Length = 0 Then
            iParametros = 0
            'Es la primera vez que corre el software
        Else
            PapelTapiz = mConfiguracion
        End If

        mConfiguracion = GetSetting("AVI7", "CNFG", "FL")
        If mConfiguracion.ToString.Trim.Length > 0 Then
            FL = mConfiguracion
        End If

        WSLocal = GetSetting("AVI7", "CNFG", "WSL", CStr(False))

        If iParametros > 0 Then
            Dim mCnfgEntrno As New clsConfEntorno
            mCnfgEntrno.SolicitarInformacion()
            If mCnfgEntrno._InformacionOK Then
                PapelTapiz = mCnfgEntrno._PapelTapiz
                If PapelTapiz.Trim.Length > 0 Then SaveSetting("AVI7", "CNFG", "PapelTapiz", PapelTapiz)
                iParametros = 0
            End If
        End If

        If gUsuario <> "Administrador" Then
            Dim cAutorizaciones As New clsMantAutorizaciones
            Dim iRegistros As Integer = 0

            drParametros = cAutorizaciones.ConsultaAutorizacionesPorGrupo(gBaseDeDatos, gServer, gGrupo)
            If drParametros.HasRows Then
                mnuMenuPrincipal.Enabled = False
                Dim DtsAutorizaciones As New DataSet
                Dim Autorizaciones As New DataTable("Autorizaciones")
                Autorizaciones.Load(drParametros)
                DtsAutorizaciones.Tables.Add(Autorizaciones)
                If DtsAutorizaciones.Tables.Item("Autorizaciones").Rows.Count > 0 Then
                    iRegistros = DtsAutorizaciones.Tables.Item("Autorizaciones").Rows.Count
                End If
                MuestraOcultaOpcionesAutorizadas(DtsAutorizaciones, iRegistros)
                mnuMenuPrincipal.Enabled = True
            Else
                FrmSplash.Close()
            End If
        End If
        If iParametros = 0 Then
            If Directory.Exists(Combine(Application.StartupPath, "imagenes")) Then
                Try
                    Kill(Combine(Application.StartupPath, "imagenes\*.*"))
                Catch other_exception As Exception
                End Try

                Directory.Delete(Combine(Application.StartupPath, "imagenes"))
            End If


            If dsDGyCP.Tables.Contains("Generales") AndAlso dsDGyCP.Tables.Item("Generales").Rows.Count > 0 Then
                With dsDGyCP.Tables("Generales").Rows(0)
                    gUtilizarMargenDeUtilidad = CBool(.Item("UtilizarMargenDeUtilidad"))
                    gPermitirSeleccionarAlmacen = CBool(.Item("PermitirSeleccionarAlmacen"))

                    'NO TOCAR...LAS VARIABLES DE SERVICIO WEB TODAVIA NO ESTAN PROGRAMADAS
                    '          SI SE CAMBIA INICIARAN EN 0 Y SE ROMPERA EL SISTEMA
                    gServicioPaginaWeb = CBool(.Item("ServicioPaginaWeb"))
                    gFechaDeInicioWeb = IIf(IsDBNull(.Item("FechaDeInicioWeb")) = True, Nothing, .Item("FechaDeInicioWeb"))
                    gPuertoTiendaWeb = .Item("PuertoTiendaWeb").ToString.Trim
                    gServicioWebSuspendido = CBool(.Item("ServicioWebSuspendido"))
                    gMotivoSuspencionWeb = .Item("MotivoSuspencionWeb").ToString.Trim
                    gFechaSuspencionWeb = IIf(IsDBNull(.Item("FechaSuspencionWeb")) = True, Nothing, .Item("FechaSuspencionWeb"))

                    gCarpetaImagenesWeb = .Item("CarpetaImagenesWeb").ToString.Trim
                    gCarpetaInstructivosPDFWeb = .Item("CarpetaInstructivosPDFWeb").ToString.Trim
                    gCarpetaInformacionTecnicaPDFWeb = .Item("CarpetaInformacionTecnicaPDFWeb").ToString.Trim
                    gCarpetaDeVideoWeb = .Item("CarpetaDeVideoWeb").ToString.Trim

                    gPuertoFTPWeb = .Item("PuertoFTPWeb").ToString.Trim
                    gUsuarioFTPWeb = .Item("UsuarioFTPWeb").ToString.Trim
                    gPasswordFTPWeb = .Item("PasswordFTPWeb").ToString.Trim

                    gFacturacionDePrueba = CBool(.Item("FacturacionDePrueba"))
                End With
            End If


            If dsDGyCP.Tables.Contains("Almacenes") AndAlso dsDGyCP.Tables.Item("Almacenes").Rows.Count > 0 Then
                Dim rwAlmacen() As DataRow = dsDGyCP.Tables.Item("Almacenes").Select("Almacen = " & gAlmacen)

                If rwAlmacen.Length > 0 Then
                    If rwAlmacen(0).Item("ClaveRegimenFiscal").ToString.Trim = "" Then
                        MsgBox("Actualice el catálogo de Almacenes, especificando el Regimen Fiscal para emitir facturas en la ultima version que corresponda", MsgBoxStyle.Critical, "REGIMEN FISCAL NO ACTUALIZADO")
                    End If

                    gAlmacenNombre = rwAlmacen(0).Item("Nombre").ToString.Trim
                    Prefijo = rwAlmacen(0).Item("Prefijo").ToString.Trim
                    ManejaSistemaDePuntos = CBool(rwAlmacen(0).Item("ManejarSistemaDePuntos"))
                    VigenciaDeCotizacionesEnDias = CInt(rwAlmacen(0).Item("VigenciaDeCotizacionesEnDias"))
                    RFCAlmacen = rwAlmacen(0).Item("RFC").ToString.Trim
                    CERAlmacen = rwAlmacen(0).Item("noCertificado").ToString.Trim

                    If IsNumeric(rwAlmacen(0).Item("ClienteGenerico")) = True Then
                        ClienteGenerico = rwAlmacen(0).Item("ClienteGenerico")
                    End If

                    VersionFactura = rwAlmacen(0).Item("VersionFactura").ToString.Trim

                    Me.Text = "AVI7.net      " & Trim(rwAlmacen(0).Item("Nombre")) & " Versión: " & VersionAVI7.Trim
                End If
            End If
        End If
        tbDisparaMSG.Text = "MCXC"
        Return iParametros
    End Function

    Private Function VerificaSiExisteActualizacion(ByRef Descripcion As String, ByRef RutaDeActualizacion As String, ByRef ArchivoDeActualizacion As String, ByRef LMajorPart As Integer, ByRef LMinorPart As Integer, ByRef LBuildPart As Integer, ByRef LPrivatePart As Integer) As Boolean
        Dim ActualizarSistema As Boolean = False
        Dim SMajorPart As Integer = 0
        Dim SMinorPart As Integer = 0
        Dim SBuildPart As Integer = 0
        Dim SPrivatePart As Integer = 0

        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart) Then LMajorPart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart) Then LMinorPart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart) Then LBuildPart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart
        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart) Then LPrivatePart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart

        Call ObtenerVersionDelSistema(SMajorPart, SMinorPart, SBuildPart, SPrivatePart, Descripcion, RutaDeActualizacion, ArchivoDeActualizacion)

        If SMajorPart > LMajorPart Then
            ActualizarSistema = True
        ElseIf SMinorPart > LMinorPart Then
            ActualizarSistema = True
        ElseIf SBuildPart > LBuildPart Then
            ActualizarSistema = True
        ElseIf SPrivatePart > LPrivatePart Then
            ActualizarSistema = True
        End If

        Return ActualizarSistema
    End Function

    Private Function ActualizarSistema(ByVal Descripcion As String, ByVal RutaDeActualizacion As String, ByVal ArchivoDeActualizacion As String) As Integer
        Dim iResultado As Integer = 0
        Dim sUrl As String = ""
        Dim sRutaDeInstalacion As String = ""
        Dim sRutaArchivoFuente As String = ""
        Dim sArchivoFuente As String = ""


        If MsgBox("Existe una nueva versión del sistema, con las siguientes modificaciones:" & vbCrLf & vbCrLf &
                  Descripcion.Trim & vbCrLf & vbCrLf &
                  "El sistema será actualizado.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ACTUALIZACION DEL SISTEMA") = MsgBoxResult.Yes Then
            If SeparaRutaYNombreDeArchivo(Combine(RutaDeActualizacion.Trim, ArchivoDeActualizacion.Trim), sRutaArchivoFuente, sRutaDeInstalacion, sArchivoFuente) Then
                'Ruta de descarga
                sUrl = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads\"

                If DescargarArchivo(sRutaArchivoFuente, sUrl, sArchivoFuente) Then
                    'Renombrar Archivo
                    If RenombrarArchivo(sUrl, sArchivoFuente) Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        Threading.Thread.Sleep(3000)
                        iResultado = EjecutarArchivo(Descripcion, Combine(sUrl, sArchivoFuente.Trim & ".exe"))
                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                        If iResultado < 3 Then
                            MsgBox("Ocurrio un error al realizar la actualizacion. Notifique a su administrador de sistemas.")
                        End If
                    Else
                        MsgBox("Ocurrio un error al realizar la actualizacion. Notifique a su administrador de sistemas.")
                    End If
                End If
            End If
        End If

        Return iResultado
    End Function

    Private Function DescargarArchivo(ByVal RutaOrigen As String, ByVal RutaDeDescarga As String, NombreSinExtension As String) As Boolean
        Dim frmDialogo As New frmDescargaActualizacion
        With frmDialogo
            .RutaOrigen = Combine(RutaOrigen.Trim, NombreSinExtension.Trim & ".zip")
            .RutaDestino = Combine(RutaDeDescarga.Trim, NombreSinExtension.Trim & ".zip")
            .NombreDeDescarga = NombreSinExtension.Trim & ".zip"

        End With
        frmDialogo.ShowDialog(Me)
        Return True
    End Function

    Private Sub ObtenerVersionDelSistema(ByRef SMajorPart As Integer, ByRef SMinorPart As Integer, ByRef SBuildPart As Integer, ByRef SPrivatePart As Integer, ByRef Descripcion As Object, ByRef RutaDeActualizacion As Object, ByRef ArchivoDeActualizacion As Object)
        Dim Enc_Dec As New clsEncDec
        Dim SyraLor As New clsSyraLor
        Dim CCG3S As String = SyraLor.GetCCG3S
        Dim G3S As Object = "G" & SyraLor.GetG3S & "S"
        Dim CadenaDeConexion As String = ""

        CadenaDeConexion = Enc_Dec.DCMP(CCG3S)
        Enc_Dec.DFZ(CadenaDeConexion, G3S)

        Try
            Dim Conexion As New OleDbConnection(CadenaDeConexion)
            Using Conexion
                Dim COMMAND As New OleDbCommand
                Dim DRPrincipal As OleDbDataReader

                COMMAND.Connection = Conexion
                COMMAND.CommandTimeout = 60
                COMMAND.CommandType = CommandType.StoredProcedure
                COMMAND.CommandText = "sp_ObtenerVersionesAVI7"
                Conexion.Open()
                DRPrincipal = COMMAND.ExecuteReader
                If DRPrincipal.HasRows Then
                    DRPrincipal.Read()
                    SMajorPart = CType(DRPrincipal.Item("MajorPart"), Integer)
                    SMinorPart = CType(DRPrincipal.Item("MinorPart"), Integer)
                    SBuildPart = CType(DRPrincipal.Item("BuildPart"), Integer)
                    SPrivatePart = CType(DRPrincipal.Item("PrivatePart"), Integer)
                    Descripcion = DRPrincipal.Item("Actualizaciones").ToString.Trim
                    RutaDeActualizacion = DRPrincipal.Item("LinkDeDescarga").ToString.Trim
                    ArchivoDeActualizacion = DRPrincipal.Item("ArchivoDeDescarga").ToString.Trim
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every text change is checked, but the queries below run only when the trimmed text equals
    ''' "MCXC".
    ''' </summary>
    Private Sub tbDisparaMSG_TextChanged(sender As Object, e As EventArgs) Handles tbDisparaMSG.TextChanged
        If tbDisparaMSG.Text.Trim() = "MCXC" Then
            Dim oDatSet As DataSet = Nothing
            ' Payables totals (overdue, today, future) and, below, the matching receivables
            ' totals, all starting at zero.
            Dim vResRetraso As Decimal = 0.0
            Dim vResHoy As Decimal = 0.0
            Dim vResFuturo As Decimal = 0.0

            Dim vResRetrasoC As Decimal = 0.0
            Dim vResHoyC As Decimal = 0.0
            Dim vResFuturoC As Decimal = 0.0

            ' Both queries receive today's date as a yyyy-MM-dd string, along with the current
            ' database and server.
            oDatSet = oMantCXP.ConsultaAdeudosRHF(gBaseDeDatos, gServer, Format(Now(), "yyyy-MM-dd"))
            ' Only the first row is read. A value that IsNumeric rejects, such as DBNull, leaves
            ' its total at zero instead of failing the CDec conversion.
            If oDatSet.Tables("ResumenCXP").Rows.Count > 0 Then
                If IsNumeric(oDatSet.Tables("ResumenCXP").Rows(0).Item("TotalPorPagarRetrasado")) Then vResRetraso = CDec(oDatSet.Tables("ResumenCXP").Rows(0).Item("TotalPorPagarRetrasado"))
                If IsNumeric(oDatSet.Tables("ResumenCXP").Rows(0).Item("TotalAPagarHoy")) Then vResHoy = CDec(oDatSet.Tables("ResumenCXP").Rows(0).Item("TotalAPagarHoy"))
                If IsNumeric(oDatSet.Tables("ResumenCXP").Rows(0).Item("TotalPorPagarFuturo")) Then vResFuturo = CDec(oDatSet.Tables("ResumenCXP").Rows(0).Item("TotalPorPagarFuturo"))
            End If
            oDatSet = Nothing

            ' Receivables come from the "Resumen" table, using the same three column names as the
            ' payables table.
            oDatSet = oMantCXC.ConsultaCobranzaRHF(gBaseDeDatos, gServer, Format(Now(), "yyyy-MM-dd"))
            If oDatSet.Tables("Resumen").Rows.Count > 0 Then
                If IsNumeric(oDatSet.Tables("Resumen").Rows(0).Item("TotalPorPagarRetrasado")) Then vResRetrasoC = CDec(oDatSet.Tables("Resumen").Rows(0).Item("TotalPorPagarRetrasado"))
                If IsNumeric(oDatSet.Tables("Resumen").Rows(0).Item("TotalAPagarHoy")) Then vResHoyC = CDec(oDatSet.Tables("Resumen").Rows(0).Item("TotalAPagarHoy"))
                If IsNumeric(oDatSet.Tables("Resumen").Rows(0).Item("TotalPorPagarFuturo")) Then vResFuturoC = CDec(oDatSet.Tables("Resumen").Rows(0).Item("TotalPorPagarFuturo"))
            End If

            ' The dialog appears only if at least one of the six totals is positive. For example,
            ' payables of 0, 0, 0 with receivables of 0, 150.50, 0 still show it, while all zeros
            ' or only negative values show nothing.
            If vResRetraso > 0 Or vResHoy > 0 Or vResFuturo > 0 Or vResRetrasoC > 0 Or vResHoyC > 0 Or vResFuturoC > 0 Then
                Dim vtMSG As New frmMensaje
                vtMSG.SaldoPorPagarR = vResRetraso
                vtMSG.SaldoPorPagarH = vResHoy
                vtMSG.SaldoPorPagarF = vResFuturo
                vtMSG.SaldoPorCobrarR = vResRetrasoC
                vtMSG.SaldoPorCobrarH = vResHoyC
                vtMSG.SaldoPorCobrarF = vResFuturoC
                ' Shown modally with this form as owner, so the user must close it before
                ' returning to the main window.
                vtMSG.ShowDialog(Me)
            End If
        End If
    End Sub

#Region "MUESTRA O OCULTA OPCIONES AUTORIZADAS DE MENU"
    Private Sub MuestraOcultaOpcionesAutorizadas(ByVal DS As DataSet, ByVal Total As Integer)
        Dim Espere As New frmProgressBar
        Espere.lblTitulo.Text = "CARGANDO OPCIONES AUTORIZADAS"
        Espere.pbrAvance.Minimum = 0
        Espere.pbrAvance.Maximum = Total
        Espere.BringToFront()
        Espere.StartPosition = FormStartPosition.CenterScreen
        Espere.Show(Me)
        For Each ToolP As ToolStripMenuItem In mnuMenuPrincipal.Items
            For Each DRX As DataRow In DS.Tables("Autorizaciones").Select("[Nombre en el menu] = '" & ToolP.Name.ToString.Trim & "'")
                If DRX("Nombre en el menu").ToString.Trim = ToolP.Name.ToString.Trim Then
                    ToolP.Visible = DRX("Autorizado")
                End If
            Next

            If ToolP.HasDropDownItems Then
                For Each ToolP2 As ToolStripMenuItem In ToolP.DropDownItems.OfType(Of ToolStripMenuItem)
                    For Each DRX As DataRow In DS.Tables("Autorizaciones").Select("[Nombre en el menu] = '" & ToolP2.Name.ToString.Trim & "'")
                        If DRX("Nombre en el menu").ToString.Trim = ToolP2.Name.ToString.Trim Then
                            ToolP2.Visible = DRX("Autorizado")
                        End If
                    Next

                    If ToolP2.HasDropDownItems Then
                        For Each ToolP3 As ToolStripMenuItem In ToolP2.DropDownItems.OfType(Of ToolStripMenuItem)
                            For Each DRX As DataRow In DS.Tables("Autorizaciones").Select("[Nombre en el menu] = '" & ToolP3.Name.ToString.Trim & "'")
                                If DRX("Nombre en el menu").ToString.Trim = ToolP3.Name.ToString.Trim Then
                                    ToolP3.Visible = DRX("Autorizado")
                                End If
                            Next

                            If ToolP3.HasDropDownItems Then
                                For Each ToolP4 As ToolStripMenuItem In ToolP3.DropDownItems.OfType(Of ToolStripMenuItem)
                                    For Each DRX As DataRow In DS.Tables("Autorizaciones").Select("[Nombre en el menu] = '" & ToolP4.Name.ToString.Trim & "'")
                                        If DRX("Nombre en el menu").ToString.Trim = ToolP4.Name.ToString.Trim Then
                                            ToolP4.Visible = DRX("Autorizado")
                                        End If
                                    Next

                                    If ToolP4.HasDropDownItems Then
                                        For Each ToolP5 As ToolStripMenuItem In ToolP4.DropDownItems.OfType(Of ToolStripMenuItem)
                                            For Each DRX As DataRow In DS.Tables("Autorizaciones").Select("[Nombre en el menu] = '" & ToolP5.Name.ToString.Trim & "'")
                                                If DRX("Nombre en el menu").ToString.Trim = ToolP5.Name.ToString.Trim Then
                                                    ToolP5.Visible = DRX("Autorizado")
                                                End If
                                            Next
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        Next
        Espere.Dispose()
    End Sub
#End Region

#Region "SI CAMBIA EL FORMULARIO"
    Private Sub mdiMenuPrincipal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        AcomodaMensaje()
    End Sub
#End Region

#Region "Acomodar Mensaje"
    Private Sub AcomodaMensaje()
        lblMensaje.Top = 9
        If Me.Width - (lblMensaje.Width + 90) > 650 Then
            lblMensaje.Visible = True
            lblMensaje.Left = Me.Width - (lblMensaje.Width + 90)
        Else
            lblMensaje.Visible = False
        End If
        lblMensaje.Refresh()
    End Sub
#End Region

#Region "Catálogos de Almacenes (rejillas genéricas)"
    Private Sub AlmConTiposDeDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConTiposDeDocumento.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Tipos de Documento"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI003TDD"
            .UtilizarMargenDeUtilidad = gUtilizarMargenDeUtilidad
            .PermitirSeleccionarAlmacen = gPermitirSeleccionarAlmacen
            .MostrarBotones = "0000"
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatMarcas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Marcas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI013MAR"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatDepartamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatDepartamentos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Departamentos"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI007DEP"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatFamilias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatFamilias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico1
        With mNvaFrm
            .Text = "Catálogo de Familias"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Nivel1 = "Departamento"
            .TablaN1 = "AVI007DEP"
            .Tabla = "AVI008FAM"
            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatPresentaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatPresentaciones.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Presentaciones"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI009PRE"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatTiposDeMerma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatTiposDeMerma.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Mermas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI018TDM"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajMembretes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajMembretes.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Membretes"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI020MEM"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajLeyendas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajLeyendas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Leyendas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI021LEY"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajCotizadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajCotizadores.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico2
        With mNvaFrm
            .Text = "Catálogo de cotizadores"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Tabla = "vw_AVI024COT"

            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajPoliticas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajPoliticas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmPoliticasDeDevolucion
        With mNvaFrm
            .UcPoliticas1.SRV = gServer
            .UcPoliticas1.BDD = gBaseDeDatos
            .UcPoliticas1.MostrarBotones = CStr(1111)
            .UcPoliticas1.NombreDeUsuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajCajas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajCajas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico2
        With mNvaFrm
            .Text = "Catálogo de Cajas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Tabla = "vw_AVI022CAJ"

            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Catálogos de Productos (rejillas genéricas)"
    ''' <summary>
    ''' The method name starts with ProDG, but the Handles clause wires it to
    ''' ProPGPorcentajesGenerales. The Handles clause, not the method name, decides which menu item
    ''' runs it.
    ''' </summary>
    Private Sub ProDGPorcentajesGenerales_Click(sender As Object, e As EventArgs) Handles ProPGPorcentajesGenerales.Click
        Me.Cursor = Cursors.WaitCursor
        ' The object initializer sets SRV, BDD, Tabla and MostrarBotones while the form is being
        ' constructed, so they are already in place before MdiParent is set and Show runs.
        Dim frmCG As New frmCatalogoGenerico With {
            .SRV = gServer,
            .BDD = gBaseDeDatos,
            .Tabla = "AVI014PLP",
            .MostrarBotones = "0110"
        }
        frmCG.MdiParent = Me
        frmCG.WindowState = FormWindowState.Maximized
        frmCG.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProDGPorcentajesGenerales_Click
    ''' <summary>
    ''' Opens the applicable-taxes view in the generic catalogue. It connects to the fixed database
    ''' name "SAT" on the session server instead of gBaseDeDatos.
    ''' </summary>
    Private Sub ProPGImpuestosAplicablesSAT_Click(sender As Object, e As EventArgs) Handles ProPGImpuestosAplicablesSAT.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New frmCatalogoGenerico With {
            .SRV = gServer,
            .BDD = "SAT",
            .Tabla = "vwImpuestosTasaOCuota",
            .MostrarBotones = "0000"
        }
        frm.MdiParent = Me
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the brands catalogue. Like presentaciones, colores and tallas below, it reuses
    ''' frmCatalogoGenerico with a window title, a table name, the button string "1111" and
    ''' MostrarBotonCYM off; only Text and Tabla differ between them.
    ''' </summary>
    Private Sub ProProMarcas_Click(sender As Object, e As EventArgs) Handles ProProMarcas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmCatalogoGenerico With {
            .Text = "Catálogo de Marcas",
            .SRV = gServer,
            .BDD = gBaseDeDatos,
            .Tabla = "AVI013MAR",
            .MostrarBotones = "1111",
            .MostrarBotonCYM = False
        }
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProProMarcas_Click
    Private Sub ProProPresentaciones_Click(sender As Object, e As EventArgs) Handles ProProPresentaciones.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmCatalogoGenerico With {
            .Text = "Catálogo de Presentaciones",
            .SRV = gServer,
            .BDD = gBaseDeDatos,
            .Tabla = "AVI009PRE",
            .MostrarBotones = "1111",
            .MostrarBotonCYM = False
        }
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProProPresentaciones_Click
    ''' <summary>
    ''' Opens SAT units of measure from the fixed "SAT" database. It uses the button string "0000",
    ''' the same one passed for the SAT taxes catalogue.
    ''' </summary>
    Private Sub ProProUnidadesDeMedidaSAT_Click(sender As Object, e As EventArgs) Handles ProProUnidadesDeMedidaSAT.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmCatalogoGenerico With {
            .Text = "Catálogo de Unidades de Medida SAT",
            .SRV = gServer,
            .BDD = "SAT",
            .Tabla = "SATClaveUnidad",
            .MostrarBotones = "0000",
            .MostrarBotonCYM = False
        }
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProProUnidadesDeMedidaSAT_Click
    Private Sub ProProColores_Click(sender As Object, e As EventArgs) Handles ProProColores.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmCatalogoGenerico With {
            .Text = "Catálogo de Colores",
            .SRV = gServer,
            .BDD = gBaseDeDatos,
            .Tabla = "AVI039COL",
            .MostrarBotones = "1111",
            .MostrarBotonCYM = False
        }
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProProColores_Click
    Private Sub ProProTallas_Click(sender As Object, e As EventArgs) Handles ProProTallas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmCatalogoGenerico With {
            .Text = "Catálogo de Tallas",
            .SRV = gServer,
            .BDD = gBaseDeDatos,
            .Tabla = "AVI046TAL",
            .MostrarBotones = "1111",
            .MostrarBotonCYM = False
        }
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProProTallas_Click
#End Region

#Region "Catálogos de Terceros (rejillas genéricas)"
    Private Sub TerBanCatalogoSAT_Click(sender As Object, e As EventArgs) Handles TerBanCatalogoSAT.Click
        Cursor = Cursors.WaitCursor

        ' Opens a generic catalog over the "SATBancos" table in the separate "SAT" database, not
        ' gBaseDeDatos. No DGyCP is passed here.
        Dim CST As New frmCatalogoGenerico
        With CST
            .SRV = gServer
            .BDD = "SAT"
            .Tabla = "SATBancos"
            ' The four-character button setting is all zeros here, while the provider, client and
            ' payroll catalogs pass "1111".
            .MostrarBotones = "0000"
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
    Private Sub TerProCatalogo_Click(sender As Object, e As EventArgs) Handles TerProCatalogo.Click
        Cursor = Cursors.WaitCursor

        ' The same generic catalog form used for banks, here bound to the AVI010PRV table in the
        ' main database with the "1111" button setting.
        Dim TerPC As New frmCatalogoGenerico
        With TerPC
            .SRV = gServer
            .BDD = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Tabla = "AVI010PRV"
            .MostrarBotones = "1111"
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Ayuda: Aula virtual (012)"
    ''' <summary>
    ''' Hands off to clsVideotecaIndice.VideotecaIndice with no arguments.
    ''' </summary>
    Private Sub AulaVirtual_Click(sender As Object, e As EventArgs) Handles AyuAulaVirtual.Click
        Dim vtVTIndice As New clsVTIndice.clsVideotecaIndice
        vtVTIndice.VideotecaIndice()
    End Sub
#End Region

#Region "Reportes de Almacenes: flujo de efectivo (054)"
    ''' <summary>
    ''' Opens the cash-flow report the same way as the general purchases report: a top-level window
    ''' centered on screen, not an MDI child, with its control initialized after every property is
    ''' set.
    ''' </summary>
    Private Sub AlmRepGenFlujoDeEfectivo_Click(sender As Object, e As EventArgs) Handles AlmRepGenFlujoDeEfectivo.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmRptFlujoEfectivo
        With frmC.UcFlujoDeEfectivo1
            .SVR = gServer
            .BDD = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .NombreDeUsuario = gUsuario
            .Prefijo = Prefijo
        End With
        frmC.UcFlujoDeEfectivo1.InicializarControl()
        frmC.StartPosition = FormStartPosition.CenterScreen
        frmC.WindowState = FormWindowState.Normal
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Reportes de Ventas: general de ventas (030)"
    ''' <summary>
    ''' Subproceso que ejecuta el formulario [frmRptGeneralDeVentas]
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub VenRepReporteGeneralDeVentas_Click(sender As Object, e As EventArgs) Handles VenRepGeneralDeVentas.Click

        ' Shown as a normal-sized, centered window that is not an MDI child.
        Dim fGDV As New frmRptGeneralDeVentas
        With fGDV
            With .UcGeneralDeVentas1
                .SVR = gServer
                .BDD = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .AlmacenNombre = gAlmacenNombre
                .NombreDeUsuario = gUsuario
                ' Initialization runs after connection, data set, warehouse and user are assigned.
                .InicializarControl()
            End With

            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With

    End Sub
#End Region

#Region "Reportes de Ventas: productos vendidos por cliente (005)"
    Private Sub VenRepProductosVendidos_Click(sender As Object, e As EventArgs) Handles VenRepProductosVendidos.Click

        Dim rp As New clsReporteVentasXCLI.clsReporteVXCLI
        ' The report receives the shared FechaDeOperacion. If no register session was opened in
        ' this form, that value is still the default Date value.
        rp.ReporteVentasXCLI(gServer, gBaseDeDatos, dsDGyCP, gAlmacen,
        gAlmacenNombre, gMonedaNacional, 1D, FechaDeOperacion, gUsuario)
    End Sub
#End Region

#Region "Almacenes > Servicios: categorías, subcategorías, productos y servicios (039)"
    Private Sub AlmSerCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerCategorias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCategoriasPYS
        With mNvaFrm
            .UcCategoriasPYS1.Servidor = gServer
            .UcCategoriasPYS1.BaseDeDatos = gBaseDeDatos
            .UcCategoriasPYS1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmSerSubCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerSubCategorias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmSubCategoriasPYS
        With mNvaFrm
            .UcSubCategorias1.SRV = gServer
            .UcSubCategorias1.BDD = gBaseDeDatos
            .UcSubCategorias1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmSerProductosYServicios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerProductosYServicios.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmProductosYServicios
        With mNvaFrm
            .UcProductosYServicios1.SRV = gServer
            .UcProductosYServicios1.BDD = gBaseDeDatos
            .UcProductosYServicios1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Herramientas: generar token (047)"
    Private Sub HerrGenerarToken_Click(sender As Object, e As EventArgs) Handles HerrGenerarToken.Click
        Dim vtCrearTKN As New clsCrearUsaTKN.clsCreaTKN
        Dim vUSAtmpB As Integer = 0
        Dim vXMLUTilizado As Object = Nothing
        ' Builds a token for the current server and database, stamped with the current local time;
        ' vUSAtmpB goes in as 0 and vXMLUTilizado as Nothing.
        vtCrearTKN.CrearToken(gServer, gBaseDeDatos, vUSAtmpB, Now, vXMLUTilizado)
    End Sub
#End Region

#Region "Almacenes: cerrar sesión y salir"
    ''' <summary>
    ''' Logs out by calling CerrarVentanas and then IniciarPrograma, in that order, under a wait
    ''' cursor. If either call throws, the default cursor is not restored.
    ''' </summary>
    Private Sub AlmCerrarSesion_Click(sender As Object, e As EventArgs) Handles AlmCerrarSesion.Click
        Me.Cursor = Cursors.WaitCursor
        CerrarVentanas()
        IniciarPrograma()
        Me.Cursor = Cursors.Default
    End Sub 'AlmCerrarSesion_Click

    Private Sub AlmSalir_Click(sender As Object, e As EventArgs) Handles AlmSalir.Click
        ' Closing the MDI parent also closes every open child screen first. In Windows Forms, each
        ' child gets its FormClosing event before the parent closes.
        Me.Close()
    End Sub 'AlmSalir_Click

    ''' <summary>
    ''' Public counterpart of VenCerrarTodo that shows the wait cursor while all MDI children close;
    ''' the same cancellation rule applies.
    ''' </summary>
    Public Sub CerrarVentanas()
        Dim vtForm As Form
        Me.Cursor = Cursors.WaitCursor
        For Each vtForm In Me.MdiChildren
            vtForm.Close()
        Next vtForm
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Herramientas: ventanas, barra de estado y tapiz"
    Private Sub HerrVerBarraDeEstado_Click(sender As Object, e As EventArgs) Handles HerrVerBarraDeEstado.Click
        ' The check mark is flipped in code on every click, so the menu item must not also toggle
        ' itself on click, or the two flips would cancel out.
        If HerrVerBarraDeEstado.Checked = True Then HerrVerBarraDeEstado.Checked = False Else HerrVerBarraDeEstado.Checked = True
        ToolStrip1.Visible = HerrVerBarraDeEstado.Checked
        ' SaveSetting writes under the current user's VB and VBA Program Settings registry key, as
        ' "True" or "False", so the choice survives restarts.
        SaveSetting("AVI7", "CNFG", "VBE", CStr(HerrVerBarraDeEstado.Checked))
    End Sub

    ''' <summary>
    ''' LayoutMdi arranges only this window's MDI children; the code generator window is not one of
    ''' them.
    ''' </summary>
    Private Sub VenCascada_Click(sender As Object, e As EventArgs) Handles HerrVenCascada.Click
        'Mosaico cascada
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub VenVertical_Click(sender As Object, e As EventArgs) Handles HerrVenVertical.Click
        'Mosaico vertical
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub VenHorizontal_Click(sender As Object, e As EventArgs) Handles HerrVenHorizontal.Click
        'Mosaico horizontal
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    ''' <summary>
    ''' MdiChildren returns a fresh array, so closing forms inside the loop does not disturb the
    ''' iteration. A child whose FormClosing handler cancels stays open.
    ''' </summary>
    Private Sub VenCerrarTodo_Click(sender As Object, e As EventArgs) Handles HerrVenCerrarTodo.Click
        'Cerrar todas las hijas
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Lets the user pick a JPG or PNG as the main window background, keeping the path in
    ''' PapelTapiz and in the registry.
    ''' </summary>
    Private Sub HerrCESeleccionarTapiz_Click(sender As Object, e As EventArgs) Handles HerrCESeleccionarTapiz.Click
        Dim fd As OpenFileDialog = New OpenFileDialog()

        ' Configurar el directorio inicial y los filtros de archivo
        fd.InitialDirectory = Application.StartupPath
        fd.Filter = "Imagenes JPG y PNG|*.jpg;*.png"
        fd.FilterIndex = 1
        fd.FileName = ""

        If fd.ShowDialog() = DialogResult.OK Then
            ' Trim guards against a blank name, even after the dialog returns OK.
            If fd.FileName.ToString().Trim() <> "" Then

                'Grabar en las global y en el registry, para que quede seteado para siguiente vez
                PapelTapiz = fd.FileName
                ' The path is saved before the load test, so a file that fails to load is still
                ' what gets stored.
                SaveSetting("AVI7", "CNFG", "PapelTapiz", PapelTapiz)

                Try
                    'Probar si carga la imagen
                    Me.BackgroundImage = Image.FromFile(PapelTapiz)
                    Me.BackgroundImageLayout = ImageLayout.Zoom
                Catch ex As Exception
                    ' On any load error, TapizSyraLor.jpg from the startup folder is shown
                    ' instead. This line sits outside the Try, so if that file also fails to load,
                    ' the exception reaches the caller.
                    Me.BackgroundImage = Image.FromFile(System.IO.Path.Combine(Application.StartupPath, "TapizSyraLor.jpg"))
                    Me.BackgroundImageLayout = ImageLayout.Zoom
                End Try

            End If
        End If
        fd = Nothing
    End Sub
#End Region

#Region "Herramientas: configurar acceso al sistema y descargar archivo llave (033, 036)"
    ''' <summary>
    ''' If avicnfg.cfg exists in the startup folder, the return code of PPPVDOP picks the action.
    ''' Otherwise an empty access configuration form is shown modally.
    ''' </summary>
    Private Sub HerrConfigurarAccesoAlSistema_Click(sender As Object, e As EventArgs) Handles HerrConfigurarAccesoAlSistema.Click
        Dim vResultadoCnfg As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        If File.Exists(Application.StartupPath + "\avicnfg.cfg") = True Then
            ' Handled codes: 0 shows the current values in a non-modal MDI child; 1 and 2 delete
            ' the configuration file and show nothing; 3 shows the values modally and then ends
            ' the program. Any other code does nothing.
            vResultadoCnfg = PPPVDOP()
            If vResultadoCnfg = 0 Then
                ' frmConfAcceso is the VB default instance, so repeated clicks reuse one form
                ' object rather than creating new ones.
                With frmConfAcceso
                    .UcConfiguraAcceso1.NDP = NDP
                    .UcConfiguraAcceso1.SRV = SRV
                    .UcConfiguraAcceso1.INS = INS
                    .UcConfiguraAcceso1.PTO = PTO
                    .UcConfiguraAcceso1.BDD = BDD
                    .UcConfiguraAcceso1.TDA = TDA
                    .UcConfiguraAcceso1.FL = FL
                    ' NDP through FL are copied from the globals so that
                    ' MuestraLaInformacionRecopilada, called next, has them to display.
                    .UcConfiguraAcceso1.LICDEF = True
                    .UcConfiguraAcceso1.MuestraLaInformacionRecopilada()
                    .MdiParent = Me
                    .WindowState = FormWindowState.Normal
                    .TopMost = True
                    .Show()
                End With
            ElseIf vResultadoCnfg = 1 Then
                File.Delete(Application.StartupPath + "\avicnfg.cfg")
            ElseIf vResultadoCnfg = 2 Then
                File.Delete(Application.StartupPath + "\avicnfg.cfg")
            ElseIf vResultadoCnfg = 3 Then
                With frmConfAcceso
                    .UcConfiguraAcceso1.NDP = NDP
                    .UcConfiguraAcceso1.SRV = SRV
                    .UcConfiguraAcceso1.INS = INS
                    .UcConfiguraAcceso1.PTO = PTO
                    .UcConfiguraAcceso1.BDD = BDD
                    .UcConfiguraAcceso1.TDA = TDA
                    .UcConfiguraAcceso1.FL = FL
                    .UcConfiguraAcceso1.LICDEF = True
                    .UcConfiguraAcceso1.MuestraLaInformacionRecopilada()
                    ' End right after the dialog closes stops the whole process at once, without
                    ' raising the Closing events of any form. The cursor reset at the end of this
                    ' method is never reached on this path.
                    .ShowDialog()
                    End
                End With
            End If
        Else
            With frmConfAcceso
                .UcConfiguraAcceso1.MuestraLaInformacionRecopilada()
                .WindowState = FormWindowState.Normal
                .ShowDialog()
                ' A String compared with > "" is true for any non-empty value. So the program ends
                ' only when server and database were filled in and the license check reported
                ' exactly "OK"; otherwise control returns and the cursor is restored.
                If .UcConfiguraAcceso1.pServidor > "" And
                    .UcConfiguraAcceso1.pBaseDeDatos > "" And
                    .UcConfiguraAcceso1.pLicenciaOK = "OK" Then
                    End
                End If
            End With
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Delegates entirely to clsDscArcPoP.DescargarArcPrueba; nothing is passed in and nothing is
    ''' read back.
    ''' </summary>
    Private Sub HerrDescargarArchivoLlave_Click(sender As Object, e As EventArgs) Handles HerrDescargarArchivoLlave.Click
        Dim vtclsInicio As New aviDscArcPoP.clsDscArcPoP
        vtclsInicio.DescargarArcPrueba()
    End Sub
#End Region

#Region "Productos, Terceros y Ayuda: página web, SPEI, soporte, historial de actualizaciones e impresora USB"
    Private Sub ProProPaginaWeb_Click(sender As Object, e As EventArgs) Handles ProProPaginaWeb.Click
        ' And evaluates both flags. The else message appears whenever the web service flag is
        ' False or the suspended flag is True; for example, both True still shows the message.
        If gServicioPaginaWeb = True And gServicioWebSuspendido = False Then
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.Default
        Else
            ' Warning dialog with an exclamation icon, stating that the web page service is not
            ' contracted.
            MsgBox("No cuenta con el servicio de Página Web contratado. Si lo requiere comuniquese con SyraLor.", MsgBoxStyle.Exclamation, "SERVICIO NO CONTRATADO")
        End If
    End Sub 'ProProPaginaWeb_Click

    Private Sub TerBanSPEI_Click(sender As Object, e As EventArgs) Handles TerBanSPEI.Click
        ' Process.Start with an address uses the shell, so the page opens in the system's default
        ' browser rather than inside the application.
        System.Diagnostics.Process.Start("http://www.banxico.org.mx/cep/")
    End Sub

    Private Sub AyuSyraLor_Click(sender As Object, e As EventArgs) Handles AyuSyraLor.Click
        ' With .NET Framework defaults, Process.Start on a web address opens it in the user's
        ' default browser.
        Process.Start("https://www.soporte-sistemas.example/")
    End Sub

    Private Sub AyuHistorialDeActualizaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyuHistorialDeActualizaciones.Click
        Dim SFP As New frmHistorialDeModificaciones
        SFP.Show()
    End Sub

    Private Sub ImpresoraUSBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraUSB.Click
        frmImpresoraUSB.Show()
    End Sub
#End Region

#Region "Herramientas: actualizar XMLs"
    Private Sub HerrActualizarXMLs_Click(sender As Object, e As EventArgs) Handles HerrActualizarXMLs.Click
        ' The wait cursor plus DoEvents lets the cursor repaint before CrearTablasYArchivosXML
        ' blocks the UI thread; the second DoEvents does the same when the cursor is restored.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        CrearTablasYArchivosXML(dsDGyCP)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
#End Region

#Region "Ventas > Estadisticas (045)"
    Private Sub VenEstVentasDiariasPorProducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VenEstVentasDiariasPorProducto.Click
        Dim EstDXP As New frmEstadisticaVDXProducto
        With EstDXP
            .UcVentasDiarias1.SRV = gServer
            .UcVentasDiarias1.BDD = gBaseDeDatos
            .UcVentasDiarias1.Almacen = gAlmacen
            .UcVentasDiarias1.DGyCP = dsDGyCP
            .UcVentasDiarias1.InicializarControl()
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With
    End Sub

    Private Sub VentasMensualesPorProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VenEstVentasMensualesPorProducto.Click
        Dim ENP As New frmEstadisticaVMXProducto
        With ENP
            .UcVentasMes1.SRV = gServer
            .UcVentasMes1.BDD = gBaseDeDatos
            .UcVentasMes1.Almacen = gAlmacen
            .UcVentasMes1.DGyCP = dsDGyCP
            .UcVentasMes1.InicializarControl()
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With
    End Sub

    Private Sub VenEstCompraVentaUtilidadDiaria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VenEstCompraVentaUtilidadDiaria.Click
        Dim CVUD As New frmCompraVentaUtilidadXDD
        With CVUD
            .UcCompraVentaUtilidadDiaria1.SVR = gServer
            .UcCompraVentaUtilidadDiaria1.BDD = gBaseDeDatos
            .UcCompraVentaUtilidadDiaria1.Almacen = gAlmacen
            .UcCompraVentaUtilidadDiaria1.DGyCP = dsDGyCP
            .UcCompraVentaUtilidadDiaria1.Prefijo = Prefijo
            .UcCompraVentaUtilidadDiaria1.InicializarControl()
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With
    End Sub
#End Region

#Region "Compras > Reportes > Detalle de movimientos (088)"
    Private Sub ComRepDetalleDeMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComRepDetalleDeMovimientos.Click
        Dim IDMC As New clsImprimirDetalleMovimientosCompras.clsImprimirDetalleMovimientosCompras
        IDMC.ImprimirDetalleDeMovimientos(gServer, gBaseDeDatos, gAlmacen, gAlmacenNombre, True, 1, Prefijo)
    End Sub
#End Region

#Region "Ventas > Notas de crédito y Terceros > Clientes: cambiar productos de una venta (010)"
    Private Sub VenNDCCambiarProductosDeUnaVenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenNDCCambiarProductosDeUnaVenta.Click
        '
        CambiarProductosDeUnaVenta()
        '
    End Sub

    Private Sub TerCliCambiarProductosDeUnaVenta_Click(sender As Object, e As EventArgs) Handles TerCliCambiarProductosDeUnaVenta.Click

        ' Delegates to CambiarProductosDeUnaVenta.
        CambiarProductosDeUnaVenta()
    End Sub

    ''' <summary>
    ''' InicializarControl runs after the properties are set and before Show, so the control starts
    ''' with the current server, database, warehouse and user.
    ''' </summary>
    Private Sub CambiarProductosDeUnaVenta()
        Dim vtCambiarVenta As New frmCambiarProductosVenta

        'Pasamos las propiedades al control
        vtCambiarVenta.UcCambiarProductosVenta1.Servidor = gServer
        vtCambiarVenta.UcCambiarProductosVenta1.BaseDeDatos = gBaseDeDatos
        vtCambiarVenta.UcCambiarProductosVenta1.DGyCP = dsDGyCP
        vtCambiarVenta.UcCambiarProductosVenta1.Almacen = gAlmacen
        vtCambiarVenta.UcCambiarProductosVenta1.Usuario = gUsuario


        'Con estas instrucciones se inicializa:
        vtCambiarVenta.UcCambiarProductosVenta1.InicializarControl()

        'Vamos a proceder a mostrar
        vtCambiarVenta.WindowState = FormWindowState.Maximized
        ' WindowState is set before MdiParent, so the form opens maximized in the MDI client area.
        vtCambiarVenta.MdiParent = Me
        vtCambiarVenta.Show()
    End Sub
#End Region

#Region "Productos > Reportes: productos y listas de precios"
    ''' <summary>
    ''' Opens the products report as a maximized child. Its control takes SVR, the warehouse,
    ''' dsDGyCP, the prefix and the user, and it is shown without an InicializarControl call.
    ''' </summary>
    Private Sub ProRepProductos_Click(sender As Object, e As EventArgs) Handles ProRepProductos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New frmReporteDeProductos
        With frm.UcRptProductos1
            .SVR = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .DGyCP = dsDGyCP
            .Prefijo = Prefijo
            .Usuario = gUsuario
        End With
        frm.MdiParent = Me
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProRepProductos_Click

    ''' <summary>
    ''' Opens the price lists report as a maximized child. It receives only the server, database,
    ''' warehouse and prefix, with no DGyCP or user.
    ''' </summary>
    Private Sub ProRepListasDePrecios_Click(sender As Object, e As EventArgs) Handles ProRepListasDePrecios.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New frmRptListasDePrecios
        With frm.UcRptListasDePrecios1
            .SVR = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .Prefijo = Prefijo
        End With
        frm.MdiParent = Me
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProRepListasDePrecios_Click
#End Region

#Region "Ventas: corte de caja y detalle de movimientos (060)"
    Private Sub VenCorteDeCaja_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenCorteDeCaja.Click
        '
        Cursor = Cursors.WaitCursor
        '
        Dim frmListaDeCajas As New frmListaDeCajas()
        ' The wait cursor covers the whole setup of the list form and is restored once Show
        ' returns.
        With frmListaDeCajas
            '
            .Text = "Corte de Caja"
            ' The form stays hidden while its list control is configured, and Show below makes it
            ' visible.
            .Visible = False
            .UcListaDeCajas1.SRV = gServer
            .UcListaDeCajas1.BDD = gBaseDeDatos
            .UcListaDeCajas1.Almacen = gAlmacen
            .UcListaDeCajas1.AlmacenNombre = gAlmacenNombre
            .UcListaDeCajas1.Usuario = gUsuario
            .UcListaDeCajas1.Prefijo = Prefijo
            ' Funcion "DALRIVIK" is the mode passed for the cash cut; the list control receives no
            ' InicializarControl call here, unlike the reprint and cancellation forms.
            .UcListaDeCajas1.Funcion = "DALRIVIK"
            '
            .MdiParent = Me
            '
            .StartPosition = FormStartPosition.CenterScreen
            ' The form is maximized, so its CenterScreen start position has no visible effect.
            .WindowState = FormWindowState.Maximized
            ' MdiParent is set before Show, so the cash-cut list opens inside this menu.
            .Show()
            '
        End With
        '
        Cursor = Cursors.Default
        '
    End Sub

    Private Sub VenRepDetalleDeMovimientos_Click(sender As Object, e As EventArgs) Handles VenRepDetalleDeMovimientos.Click
        ' The wait cursor only covers building and showing the form. Show returns immediately, so
        ' the cursor is restored right after.
        Cursor = Cursors.WaitCursor

        Dim fLC As New frmListaDeCajas
        With fLC
            .Text = "Movimientos de Caja"
            ' Kept hidden while its list control is configured; Show below makes it visible.
            .Visible = False
            With .UcListaDeCajas1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .Almacen = gAlmacen
                .AlmacenNombre = gAlmacenNombre
                .Usuario = gUsuario
                .Prefijo = Prefijo
                ' "MDC" is the function code this list receives for the cash-movement detail
                ' option.
                .Funcion = "MDC"
            End With
            ' Unlike the sales and stock reports below, this list is hosted inside the main MDI
            ' window.
            .MdiParent = Me
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Terceros / Clientes: Catálogo (096)"
    Private Sub TerCliCatalogo_Click(sender As Object, e As EventArgs) Handles TerCliCatalogo.Click
        Cursor = Cursors.WaitCursor

        ' The client catalog reads from the vwClientesDatosCompletos view, with the "1111" button
        ' setting and the user name.
        Dim fCTE As New frmClientes
        With fCTE
            With .UcClientes1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Tabla = "vwClientesDatosCompletos"
                .MostrarBotones = "1111"
                .NombreDeUsuario = gUsuario
            End With

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Terceros / Clientes: Grupos o empresas (049)"
    Private Sub TerCliGruposOEmpresas_Click(sender As Object, e As EventArgs) Handles TerCliGruposOEmpresas.Click
        Cursor = Cursors.WaitCursor

        Dim fG As New frmGruposOEmpresas
        With fG
            .MdiParent = Me
            With .UcGruposOEmpresas1

                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Usuario = gUsuario.Trim
            End With

            ' Initialization follows the property assignments, so the groups control starts with
            ' server, database, DGyCP and the trimmed user.
            .UcGruposOEmpresas1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Terceros / Clientes: Estado de cuenta (091)"
    Private Sub TerCliEstadoDeCuenta_Click(sender As Object, e As EventArgs) Handles TerCliEstadoDeCuenta.Click

        Cursor = Cursors.WaitCursor

        ' The account-statement control receives only server and database, with no data set,
        ' warehouse or user.
        Dim fEC As New frmEstadoDeCuenta
        With fEC
            .MdiParent = Me
            With .UcEstadoDeCuenta1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
            End With

            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Terceros > Clientes > Reportes: precios y productos por cliente (122, 123)"
    Private Sub TerCliRepPreciosPorCliente_Click(sender As Object, e As EventArgs) Handles TerCliRepPreciosPorCliente.Click


        Dim CPA As New clsRptClientesConPA.clsClientesConPA
        ' Passes fixed arguments, including "MXN" and the current time from Now(), instead of
        ' gMonedaNacional or the shared FechaDeOperacion.
        CPA.ImprimirClientesConPA(gServer, gBaseDeDatos, gAlmacen, 0, "", "MXN", Now(), 1, Prefijo)
    End Sub

    Private Sub TerCliRepProductosPorCliente_Click(sender As Object, e As EventArgs) Handles TerCliRepProductosPorCliente.Click

        Dim PXC As New clsRptProductosXC.clsProductosXC
        ' Prints the products-per-client report with the same server, database, warehouse and
        ' Prefijo values used by the other printed reports.
        PXC.ImprimirProductosXC(gServer, gBaseDeDatos, gAlmacen, Prefijo)
    End Sub
#End Region

#Region "Almacenes > Reportes > Compras > General de compras (124)"
    ''' <summary>
    ''' Opens the general purchases report in its own top-level window, centered on screen, because
    ''' no MdiParent is set. This control names its server property SVR rather than SRV, so property
    ''' names must be checked per control.
    ''' </summary>
    Private Sub AlmRepComGeneralDeCompras_Click(sender As Object, e As EventArgs) Handles AlmRepComGeneralDeCompras.Click
        ' Wait cursor covers building and initializing the report control. There is no
        ' Try/Finally, so if any step throws, the cursor stays as the wait cursor.
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmRptGeneralDeCompras
        With frmC.UcGeneralDeCompras1
            .SVR = gServer
            .BDD = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .NombreDeUsuario = gUsuario
            .Prefijo = Prefijo
        End With
        frmC.UcGeneralDeCompras1.InicializarControl()
        frmC.StartPosition = FormStartPosition.CenterScreen
        frmC.WindowState = FormWindowState.Normal
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Terceros > Proveedores: cuentas por pagar (052)"

    Private Sub TerProCuentasPorPagar_Click(sender As Object, e As EventArgs) Handles TerProCuentasPorPagar.Click
        Cursor = Cursors.WaitCursor

        ' Accounts payable receives warehouse name, national currency and user besides the
        ' connection settings.
        Dim fCXP As New frmCXPagar
        With fCXP
            With .UcCXPagar1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .AlmacenNombre = gAlmacenNombre
                .MonedaNacional = gMonedaNacional
                .Usuario = gUsuario
            End With

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub

#End Region

#Region "Terceros > Proveedores: pagos diarios (006)"

    ''' <summary>
    ''' This handler is Public, unlike most handlers here, so other code can open the daily payments
    ''' screen by calling it directly.
    ''' </summary>
    Public Sub TerProPagosDiarios_Click(sender As Object, e As EventArgs) Handles TerProPagosDiarios.Click
        Cursor = Cursors.WaitCursor

        Dim fCXP As New frmCXPDiarios
        With fCXP
            ' The MDI parent is assigned before the daily-payments control is configured; the
            ' control gets no initialization call here.
            .MdiParent = Me
            With .UcCXPDiaria1

                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .MonedaNacional = gMonedaNacional
            End With

            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub

#End Region

#Region "Personal: catálogos y control de ingreso"

    Private Sub PerCatGrupos_Click(sender As Object, e As EventArgs) Handles PerCatGrupos.Click
        ' The payroll catalogs share one pattern: server, database, the "1111" button setting and
        ' the user are set on the inner control, then the form opens maximized as an MDI child.
        Dim Grp As New frmGrupos
        With Grp
            With .UcGrupos1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .MostrarBotones = "1111"
                .Usuario = gUsuario
            End With
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With
    End Sub

    Private Sub PerCatTipoDeEmpleado_Click(sender As Object, e As EventArgs) Handles PerCatTipoDeEmpleado.Click
        Dim Tps As New frmTiposDeEmpleado
        With Tps
            With .UcTiposDeEmpleado1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .MostrarBotones = "1111"
                .Usuario = gUsuario
            End With
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
    End Sub

    Private Sub PerCatNivelDeEscalafon_Click(sender As Object, e As EventArgs) Handles PerCatNivelDeEscalafon.Click
        Dim Grp As New frmNiveles
        With Grp
            With .UcNiveles1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .MostrarBotones = "1111"
                .Usuario = gUsuario
            End With
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With
    End Sub

    Private Sub PerControlDeIngreso_Click(sender As Object, e As EventArgs) Handles PerControlDeIngreso.Click

        ' The access-control control is initialized with only server and database; no user is
        ' passed.
        Dim fAGEU As New frmAutorizaGruposYUsuarios
        With fAGEU
            With .UcAutorizaGruposYUsuarios1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos


                .InicializarControl()
            End With

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
    End Sub

    Private Sub PerCatHorarios_Click(sender As Object, e As EventArgs) Handles PerCatHorarios.Click
        Dim Hrs As New frmHorarios
        With Hrs
            With .UcHorarios1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .MostrarBotones = "1111"
                .Usuario = gUsuario
            End With

            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With
    End Sub

    Private Sub PerCatPlazas_Click(sender As Object, e As EventArgs) Handles PerCatPlazas.Click
        ' Positions additionally receive the warehouse and DGyCP, which the groups, employee-type,
        ' level and schedule catalogs do not get.
        Dim Pza As New frmPlazas
        With Pza
            With .UcPlazas1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .Almacen = gAlmacen
                .DGyCP = dsDGyCP
                .MostrarBotones = "1111"
                .Usuario = gUsuario
            End With

            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With
    End Sub

#End Region

#Region "Almacenes > Configurar: naves y zonas (064)"
    Private Sub AlmConNaves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConNaves.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmNaves
        With mNvaFrm
            .UcNaves1.SRV = gServer
            .UcNaves1.BDD = gBaseDeDatos
            .UcNaves1.DGyCP = dsDGyCP
            .UcNaves1.Almacen = gAlmacen
            .UcNaves1.AlmacenNombre = gAlmacenNombre
            .UcNaves1.MostrarBotones = CStr(1111)
            .UcNaves1.NombreDeUsuario = gNombre
            .UcNaves1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConZonas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConZonas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmZonas
        With mNvaFrm
            .UcZonas1.SRV = gServer
            .UcZonas1.BDD = gBaseDeDatos
            .UcZonas1.DGyCP = dsDGyCP
            .UcZonas1.Almacen = gAlmacen
            .UcZonas1.AlmacenNombre = gAlmacenNombre
            .UcZonas1.MostrarBotones = CStr(1111)
            .UcZonas1.NombreDeUsuario = gNombre
            .UcZonas1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Almacenes > Ofertas: configuración y calendario (053, 018)"

    ''' <summary>
    ''' Opens the offers screen as a maximized child inside this window. The session values
    ''' (gServer, gBaseDeDatos, gAlmacen, gUsuario and dsDGyCP) are copied onto the hosted
    ''' UcOfertas1 control before it is initialized.
    ''' </summary>
    Private Sub AlmOfeConfiguracion_Click(sender As Object, e As EventArgs) Handles AlmOfeConfiguracion.Click
        Dim frmN As New frmOfertas
        With frmN.UcOfertas1
            .SRV = gServer
            .BDD = gBaseDeDatos
            ' Four-character button string, kept as the control expects it. Other screens here
            ' pass different strings such as "0110", "0111" or "0000".
            .MostrarBotones = "1111"
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .NombreDeUsuario = gUsuario
        End With
        ' InicializarControl runs only after the With block has set every property, so the control
        ' starts with the server, database and warehouse already assigned. Moving this call above
        ' the With block would initialize it with those properties unset.
        frmN.UcOfertas1.InicializarControl()
        frmN.WindowState = FormWindowState.Maximized
        ' Setting MdiParent before Show makes the form open inside this window's client area as an
        ' MDI child. Together with the Maximized state, the screen fills that area instead of
        ' floating as its own window.
        frmN.MdiParent = Me
        frmN.Show()
    End Sub 'AlmOfeConfiguracion_click

    ''' <summary>
    ''' Opens the offers calendar as a maximized child. Only the server, database and warehouse are
    ''' set, and no InicializarControl call is made, so the form is shown with just these three
    ''' properties assigned.
    ''' </summary>
    Private Sub AlmOfeCalendarioDeOfertas_Click(sender As Object, e As EventArgs) Handles AlmOfeCalendarioDeOfertas.Click
        Dim frmC As New frmCalendarioDeOfertas
        With frmC.UcCalendarioDeOfertas1
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
        End With
        frmC.WindowState = FormWindowState.Maximized
        frmC.MdiParent = Me
        frmC.Show()
    End Sub


#End Region

#Region "Ventas > Pagar servicios > Reportes de pago de servicios (014)"
    Private Sub VenPSReporteDePagoDeServicios_Click(sender As Object, e As EventArgs) Handles VenPSReporteDePagoDeServicios.Click
        ' Prints the service-payment report for the current server, database and warehouse,
        ' passing the form's Prefijo as well.
        Dim PS As New clsRptPagoServicios.clsPagoServicios
        PS.ImprimirPagoDeServicios(gServer, gBaseDeDatos, gAlmacen, Prefijo)
    End Sub
#End Region

#Region "Compras > Reportes > Productos comprados (125)"
    Private Sub ComRepProductosComprados_Click(sender As Object, e As EventArgs) Handles ComRepProductosComprados.Click
        ' Builds the purchases-by-supplier report object, a class nested inside
        ' clsReporteComprasXPRV. No form is opened in this handler; ReporteComprasXPRV receives
        ' everything it needs as arguments.
        Dim frmRepCXPRV As New clsReporteComprasXPRV.clsReporteCXPRV
        ' The arguments are positional: server, database, dsDGyCP, warehouse code and name,
        ' national currency, the literal 1, the operation date and the user. Reordering them
        ' changes what the report receives.
        frmRepCXPRV.ReporteComprasXPRV(gServer,
                                            gBaseDeDatos,
                                            dsDGyCP,
                                            gAlmacen,
                                            gAlmacenNombre,
                                            gMonedaNacional,
                                            1,
                                            FechaDeOperacion,
                                            gUsuario)
    End Sub 'ComRepProductosComprados_Click
#End Region

#Region "Compras y Terceros: Notas de credito de proveedores (032)"
    ''' <summary>
    ''' Opens supplier credit notes as a maximized child. The user name is passed untrimmed here,
    ''' unlike the purchases, purchase orders, subdivision, transfers and conversions screens, which
    ''' pass gUsuario.Trim.
    ''' </summary>
    Private Sub ComNotasDeCredito_Click(sender As Object, e As EventArgs) Handles ComNotasDeCredito.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmNotasDeCreditoProveedor
        With frmC.UcNDCProveedor1
            .SRV = gServer
            .BDD = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .MonedaNacional = gMonedaNacional
            .Usuario = gUsuario
        End With
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComNotasDeCredito_Click

    Private Sub TerProNotasDeCredito_Click(sender As Object, e As EventArgs) Handles TerProNotasDeCredito.Click
        Cursor = Cursors.WaitCursor

        ' Supplier credit notes get national currency and user; no initialization call is made
        ' before showing.
        Dim fNDC As New frmNotasDeCreditoProveedor
        With fNDC
            With .UcNDCProveedor1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .AlmacenNombre = gAlmacenNombre
                .MonedaNacional = gMonedaNacional
                .Usuario = gUsuario
            End With

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Herramientas > Código > Configurar generador (083)"
    Private Sub HerCGCConfiguraGenerador_Click(sender As Object, e As EventArgs) Handles HerCGCConfiguraGenerador.Click

        ' The structure window receives the trimmed user. It is shown as an MDI child without
        ' changing its window state.
        Dim fGenEst As New frmEstructurasGDC
        With fGenEst
            With .UcEstructuras1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Usuario = gUsuario.Trim
            End With

            .MdiParent = Me
            .Show()
        End With
    End Sub
#End Region

#Region "Ventas > Reimprimir cotizaciones (037)"
    Private Sub VenReimprimirCotizaciones_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles VenReimprimirCotizaciones.Click
        '
        Dim frmReimprimirCotizaciones As New frmReimprimirCotizaciones
        '
        With frmReimprimirCotizaciones
            '
            With .UcReimprimirCotizacion1
                '
                .Servidor = gServer
                ' The reprint control gets only connection, data set, warehouse and user values
                ' before InicializarControl; it needs no printer settings from this menu.
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Usuario = gUsuario
                '
            End With
            '
            .UcReimprimirCotizacion1.InicializarControl()
            '
            .WindowState = FormWindowState.Maximized
            '
            .MdiParent = Me
            ' MdiParent is set before Show, so the reprint window opens maximized inside the main
            ' menu.
            .Show()
            '
        End With
        '
    End Sub
#End Region

#Region "Terceros > Proveedores > Pedidos (089)"

    Private Sub TerProPedidos_Click(sender As Object, e As EventArgs) Handles TerProPedidos.Click
        Cursor = Cursors.WaitCursor

        ' The orders screen is the only supplier screen that receives the shared FechaDeOperacion.
        Dim Pedidos As New frmPedidos
        With Pedidos

            .MdiParent = Me
            With .UcPedidos1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .FechaDeOperacion = FechaDeOperacion
                .Almacen = gAlmacen
                .AlmacenNombre = gAlmacenNombre
                ' The user name is trimmed before it is handed over.
                .Usuario = gUsuario.Trim
            End With

            ' InicializarControl is called only after every property above has been set.
            .UcPedidos1.InicializarControl()

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Compras > Mermas y Productos > Mermas (058)"

    ''' <summary>
    ''' Shares AbrirOpcionMermas with ProMermas_Click, so the purchases menu and the products menu
    ''' open the same waste option through one routine.
    ''' </summary>
    Private Sub ComMermas_Click(sender As Object, e As EventArgs) Handles ComMermas.Click
        AbrirOpcionMermas()
    End Sub 'ComMermas_Click

    Private Sub ProMermas_Click(sender As Object, e As EventArgs) Handles ProMermas.Click
        AbrirOpcionMermas()
    End Sub 'ProMermas_Click

    ''' <summary>
    ''' Opens the shrinkage screen maximized inside this window for the current warehouse, with its
    ''' code and name taken from gAlmacen and gAlmacenNombre.
    ''' </summary>
    Private Sub AbrirOpcionMermas()
        Dim vtMermas As New frmMermas

        'Pasamos las propiedades al control de captura
        vtMermas.UcMermas1.Servidor = gServer
        vtMermas.UcMermas1.BaseDeDatos = gBaseDeDatos
        vtMermas.UcMermas1.DGyCP = dsDGyCP
        vtMermas.UcMermas1.Almacen = gAlmacen
        vtMermas.UcMermas1.AlmacenNombre = gAlmacenNombre
        vtMermas.UcMermas1.Usuario = gUsuario.Trim
        vtMermas.MdiParent = Me
        vtMermas.WindowState = FormWindowState.Maximized
        vtMermas.Show()

    End Sub

#End Region

#Region "Personal/Catalogos/Empleados"
    Private Sub PerCatEmpleados_Click(sender As Object, e As EventArgs) Handles PerCatEmpleados.Click
        ' Employees receive DGyCP and warehouse, and the CYM button is turned off through
        ' MostrarBotonCYM = False.
        Dim Emp As New frmEmpleados
        With Emp
            With .UcEmpleados1
                .SRV = gServer
                .BDD = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .MostrarBotones = "1111"
                .MostrarBotonCYM = False
                .NombreDeUsuario = gUsuario
            End With

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
    End Sub
#End Region

#Region "Productos > Productos > Catálogo (004)"
    ''' <summary>
    ''' Opens the product catalogue as a maximized child. Its control reads from the view
    ''' vw_ComprasCompleto and receives the full set of web store, folder and FTP settings held in
    ''' the session globals.
    ''' </summary>
    Private Sub ProProCatalogo_Click(sender As Object, e As EventArgs) Handles ProProCatalogo.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmP As New frmCatalogoProductos
        With frmP.UcProductos1
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .DGyCP = dsDGyCP
            .Tabla = "vw_ComprasCompleto"
            .UtilizarMargenDeUtilidad = gUtilizarMargenDeUtilidad
            .PermitirSeleccionarAlmacen = gPermitirSeleccionarAlmacen
            .MostrarBotones = "0111"
            ' MostrarBotonCYM is turned off here and in every marcas, presentaciones, SAT units,
            ' colores and tallas catalogue. The generic catalogues for percentages and taxes leave
            ' it unset.
            .MostrarBotonCYM = False
            .ServicioPaginaWeb = gServicioPaginaWeb
            .FechaDeInicioWeb = gFechaDeInicioWeb
            .PuertoTiendaWeb = gPuertoTiendaWeb
            .ServicioWebSuspendido = gServicioWebSuspendido
            .MotivoSuspencionWeb = gMotivoSuspencionWeb
            .FechaSuspencionWeb = gFechaSuspencionWeb
            .CarpetaImagenesWeb = gCarpetaImagenesWeb
            .CarpetaInstructivosPDFWeb = gCarpetaInstructivosPDFWeb
            .CarpetaInformacionTecnicaPDFWeb = gCarpetaInformacionTecnicaPDFWeb
            .CarpetaDeVideoWeb = gCarpetaDeVideoWeb
            .PuertoFTPWeb = gPuertoFTPWeb
            .UsuarioFTPWeb = gUsuarioFTPWeb
            .PasswordFTPWeb = gPasswordFTPWeb
            .NombreDeUsuario = gNombre
            ' GrabarDatos is False and no InicializarControl call is made before Show, so the
            ' control is shown with only the properties from this block.
            .GrabarDatos = False
        End With
        frmP.MdiParent = Me
        frmP.WindowState = FormWindowState.Maximized
        frmP.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProProCatalogo_Click
#End Region

#Region "Herramientas > Generador de códigos (083, in 004's host)"
    ''' <summary>
    ''' Opens the code generator as a top-level window centered on screen, not as an MDI child.
    ''' Because of that, VenCerrarTodo and CerrarVentanas do not close it.
    ''' </summary>
    Private Sub HerrGeneradorDeCodigos_Click(sender As Object, e As EventArgs) Handles HerrGeneradorDeCodigos.Click

        Dim vtGDC As New garveVex.frmGeneradorDeCodigos

        'Pasamos las propiedades al control de captura
        vtGDC.UcGeneradorDeCodigos1.Servidor = gServer
        vtGDC.UcGeneradorDeCodigos1.BaseDeDatos = gBaseDeDatos
        vtGDC.UcGeneradorDeCodigos1.DGyCP = dsDGyCP
        vtGDC.UcGeneradorDeCodigos1.NombreDeUsuario = gUsuario.Trim

        ' InicializarControl must come after the four properties above, since it runs with
        ' whatever server, database, dataset and user the control holds at that moment.
        vtGDC.UcGeneradorDeCodigos1.InicializarControl()

        vtGDC.StartPosition = FormStartPosition.CenterScreen

        vtGDC.Show()

    End Sub
#End Region

#Region "Ventas > Reimprimir ventas (103)"
    Private Sub VenReimprimirVentas_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles VenReimprimirVentas.Click
        '
        Dim frmReimprimirVentas As New frmReimprimirVentas
        '
        With frmReimprimirVentas
            '
            With .UcReimprimirVenta1
                '
                .Servidor = gServer
                ' Sales reprinting follows the same steps as quotation reprinting: set connection,
                ' data set, warehouse and user, then call InicializarControl.
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Usuario = gUsuario
                '
            End With
            '
            .UcReimprimirVenta1.InicializarControl()
            '
            .WindowState = FormWindowState.Maximized
            '
            .MdiParent = Me
            ' The sales reprint window is an MDI child of this menu, so it is shown inside it.
            .Show()
            '
        End With
        '
    End Sub
#End Region

#Region "Ventas > Cancelar ventas (077)"
    Private Sub VenCancelarVentas_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles VenCancelarVentas.Click
        '
        Dim frmCancelarVentas As New frmCancelarVentas
        '
        With frmCancelarVentas
            '
            With .UcCancelarVentas1
                '
                .Servidor = gServer
                ' Sale cancellation is configured with the same five values as the reprint forms
                ' before its control is initialized.
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Usuario = gUsuario
                '
            End With
            '
            .UcCancelarVentas1.InicializarControl()
            '
            .WindowState = FormWindowState.Maximized
            '
            .MdiParent = Me
            ' Like the reprint forms, the cancellation window opens maximized inside the menu, and
            ' several can be open at once because each click creates a new form.
            .Show()
            '
        End With
        '
    End Sub
#End Region

#Region "Compras/Compras"
    ''' <summary>
    ''' Opens the purchases screen as a maximized child. Besides the usual session values, it passes
    ''' the user group gGrupo, which no other screen in this file receives.
    ''' </summary>
    Private Sub ComCompras_Click(sender As Object, e As EventArgs) Handles ComCompras.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmN As New frmCompras
        With frmN.UcCompras1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            ' Trim strips leading and trailing spaces from the user name. Calling Trim on a
            ' Nothing gUsuario would raise a NullReferenceException before the form is shown.
            .Usuario = gUsuario.Trim
            .Grupo = gGrupo
        End With
        frmN.UcCompras1.InicializarControl()
        frmN.MdiParent = Me
        frmN.WindowState = FormWindowState.Maximized
        frmN.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComCompras_Click
#End Region

#Region "Almacenes > Configurar > Almacenes (094)"
    Private Sub AlmConAlmacenes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConAlmacenes.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmAlmacenes
        With mNvaFrm
            .Text = "Catálogo de Almacenes"
            .UcAlmacenes1.SRV = gServer
            .UcAlmacenes1.BDD = gBaseDeDatos
            .UcAlmacenes1.DGyCP = dsDGyCP
            .UcAlmacenes1.MostrarBotones = CStr(1110)
            .UcAlmacenes1.Usuario = gUsuario.Trim
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Terceros > Bancos > Tipos de moneda > Catálogo (072)"
    Private Sub TerBanTDMCatalogo_Click(sender As Object, e As EventArgs) Handles TerBanTDMCatalogo.Click
        Cursor = Cursors.WaitCursor

        ' The currency-type control receives server, database and DGyCP directly; no
        ' initialization call is made here.
        Dim fTDM As New frmSATTiposDeMoneda
        With fTDM
            .UcSATTiposDeMoneda1.SRV = gServer
            .UcSATTiposDeMoneda1.BDD = gBaseDeDatos
            .UcSATTiposDeMoneda1.DGyCP = dsDGyCP

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Compras/Ordenes de compra"
    ''' <summary>
    ''' Opens purchase orders as a maximized child. This control takes the prefix through a property
    ''' spelled PFIJO and also receives the national currency, unlike the plain purchases screen.
    ''' </summary>
    Private Sub ComOrdenesDeCompra_Click(sender As Object, e As EventArgs) Handles ComOrdenesDeCompra.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmN As New frmOrdenesDeCompra
        With frmN.UcOrdenesDeCompra1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario.Trim
            .PFIJO = Prefijo
            .MonedaNacional = gMonedaNacional
        End With
        frmN.UcOrdenesDeCompra1.InicializarControl()
        frmN.MdiParent = Me
        frmN.WindowState = FormWindowState.Maximized
        frmN.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComOrdenesDeCompra_Click
#End Region

#Region "Compras > Kit de productos (031)"
    ''' <summary>
    ''' Opens product kits as a maximized child. Its control gets the national currency and is
    ''' initialized only after all properties are assigned.
    ''' </summary>
    Private Sub ComKitDeProductos_Click(sender As Object, e As EventArgs) Handles ComKitDeProductos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmN As New frmKitDeProductos
        With frmN.UcKits1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .MonedaNacional = gMonedaNacional
            .Usuario = gUsuario
        End With
        frmN.UcKits1.InicializarControl()
        frmN.MdiParent = Me
        frmN.WindowState = FormWindowState.Maximized
        frmN.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComKitDeProductos_Click
#End Region

#Region "Herramientas > Código > Captura nivel 1 a 6 (023)"
    Private Sub HerCGCCapturaNivel1_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel1.Click

        ' Capture needs a selected code-generation structure; while gEstructuraGDC is 0, a message
        ' points the user to the configuration option and the handler leaves before any form is
        ' created.
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine &
                   "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura." _
                   , MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If

        Dim fGenCapNvl As New frmCGCCapturaNivel

        ' The designer title is trimmed and ". Nivel 1" is appended.
        fGenCapNvl.Text = fGenCapNvl.Text.Trim & ". Nivel 1"

        With fGenCapNvl.UcCapturaNiveles1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP

            ' gTablaN1 is converted with ToString and trimmed before being used as the level-1
            ' table. Together with gEstructuraGDC and Nivel = 1, it fixes which structure and
            ' level are captured.
            .Tabla = gTablaN1.ToString.Trim
            .Estructura = gEstructuraGDC

            .Nivel = 1
            .Usuario = gUsuario.Trim
        End With
        fGenCapNvl.MdiParent = Me
        fGenCapNvl.Show()
    End Sub

    ''' <summary>
    ''' Opens a level-2 code capture screen as an MDI child. The handlers for levels 3 to 6 repeat
    ''' this body and differ only in the title suffix, the gTablaN table and the Nivel value, so a
    ''' change here usually belongs in all five.
    ''' </summary>
    Private Sub HerCGCCapturaNivel2_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel2.Click
        ' Zero in gEstructuraGDC means no code-generator structure has been chosen yet. In that
        ' case the capture screen is never opened, and the user is sent to the generator
        ' configuration instead.
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        ' Each click makes a new instance, so several capture windows for the same level can be
        ' open at once.
        Dim vtNCN As New frmCGCCapturaNivel
        ' Appends the level to the designer title. For example, a title "Captura de niveles "
        ' becomes "Captura de niveles. Nivel 2" because the trailing spaces are trimmed first.
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 2"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        ' All connection and context values are set before Show, so they are already in place when
        ' the form's Load event runs.
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        ' gTablaN2 goes through ToString before Trim, so it need not be a String itself.
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN2.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 2
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN3 and Nivel 3.
    ''' </summary>
    Private Sub HerCGCCapturaNivel3_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel3.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 3"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN3.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 3
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN4 and Nivel 4.
    ''' </summary>
    Private Sub HerCGCCapturaNivel4_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel4.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 4"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN4.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 4
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN5 and Nivel 5.
    ''' </summary>
    Private Sub HerCGCCapturaNivel5_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel5.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 5"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN5.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 5
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN6 and Nivel 6.
    ''' </summary>
    Private Sub HerCGCCapturaNivel6_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel6.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 6"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN6.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 6
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub
#End Region

#Region "Terceros > Proveedores > Devoluciones a proveedor"

    Private Sub TerProDevolucionesAProveedor_Click(sender As Object, e As EventArgs) Handles TerProDevolucionesAProveedor.Click
        Cursor = Cursors.WaitCursor

        Dim FDP As New frmDevolucionesAProveedor
        With FDP
            With .UcDevolucionesProveedor1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .AlmacenNombre = gAlmacenNombre
                .Usuario = gUsuario
            End With

            ' The returns control is initialized only after connection, warehouse and user are
            ' assigned.
            .UcDevolucionesProveedor1.InicializarControl()

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Almacenes > Reportes > Compras > Compras"
    ''' <summary>
    ''' Opens the purchases report as a maximized child. The paired DoEvents calls let the cursor
    ''' changes paint before and after the form is built.
    ''' </summary>
    Private Sub AlmRepComCompras_Click(sender As Object, e As EventArgs) Handles AlmRepComCompras.Click
        Me.Cursor = Cursors.WaitCursor
        ' Processes pending window messages so the wait cursor set just above is drawn before the
        ' slower form construction starts.
        Application.DoEvents()
        Dim frmR As New frmReporteCompras
        With frmR.UcRepAlamacenCompras1
            .BDD = gBaseDeDatos
            .SRV = gServer
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            ' NombreDeUsuario receives gNombre here, whereas the offers, general purchases and
            ' cash-flow screens receive gUsuario in a property of the same name.
            .NombreDeUsuario = gNombre
        End With
        frmR.UcRepAlamacenCompras1.InicializarControl()
        frmR.MdiParent = Me
        frmR.WindowState = FormWindowState.Maximized
        frmR.Show()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub 'AlmRepComCompras_Click
#End Region

#Region "Almacenes > Configurar > Anaqueles (064)"
    Private Sub AlmConAnaqueles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConAnaqueles.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmAnaqueles
        With mNvaFrm
            .UcAnaqueles1.SRV = gServer
            .UcAnaqueles1.BDD = gBaseDeDatos
            .UcAnaqueles1.DGyCP = dsDGyCP
            .UcAnaqueles1.Almacen = gAlmacen
            .UcAnaqueles1.AlmacenNombre = gAlmacenNombre
            .UcAnaqueles1.MostrarBotones = CStr(1111)
            .UcAnaqueles1.NombreDeUsuario = gNombre
            .UcAnaqueles1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Productos/Inventario/Inventarios"
    ''' <summary>
    ''' Opens inventories as a maximized child, with its control initialized after the connection,
    ''' warehouse and user are assigned.
    ''' </summary>
    Private Sub ProInvInventarios_Click(sender As Object, e As EventArgs) Handles ProInvInventarios.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmInventarios
        With frmC.UcInventarios1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario
        End With
        frmC.UcInventarios1.InicializarControl()
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProInvInventarios_Click
#End Region

#Region "Terceros > Clientes > Cobranza diaria"

    ''' <summary>
    ''' Public like the daily supplier payments handler, so the daily collection screen can also be
    ''' opened by calling it directly.
    ''' </summary>
    Public Sub TerCliCobranzaDiaria_Click(sender As Object, e As EventArgs) Handles TerCliCobranzaDiaria.Click
        Cursor = Cursors.WaitCursor

        Dim fCXCD As New frmCXCDiaria
        With fCXCD

            With .UcCXCDiaria1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .NombreDeUsuario = gUsuario
                .Prefijo = Prefijo
                ' The gFacturacionDePrueba flag is forwarded so the collection screen can run in
                ' test-invoicing mode. InicializarControl comes after it and the other settings.
                .FacturacionDePrueba = gFacturacionDePrueba
                .MonedaNacional = gMonedaNacional
                .InicializarControl()
            End With

            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Ventas > Operar caja"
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

    ''' <summary>
    ''' Counts open cash-register forms, meaning forms of type frmCaja whose Name is "frmCaja", and
    ''' returns that count. NumeroDeCaja and FechaDeOperacion get the values of the last match in
    ''' Application.OpenForms order, and Caja0 gets the last match whose Tag is "0".
    ''' </summary>
    Private Function VerificaSiHayCajasAbiertas(ByRef NumeroDeCaja As Integer,
    ByRef FechaDeOperacion As Date,
    ByRef Caja0 As frmCaja) As Integer
        Dim pResultado As Integer = 0

        ' Caja0 is reset first, so a caller never keeps a stale reference. NumeroDeCaja and
        ' FechaDeOperacion are left unchanged when no form matches, so callers must check the
        ' returned count.
        Caja0 = Nothing
        For Each vtCaja As frmCaja In Windows.Forms.Application.OpenForms().OfType(Of frmCaja)
            If vtCaja.Name.Trim() = "frmCaja" Then
                NumeroDeCaja = vtCaja.NumeroDeCaja
                FechaDeOperacion = vtCaja.FechaDeOperacion
                ' Example: two open registers, the first tagged "0" and the second "1", return 2.
                ' Caja0 then points at the first, while NumeroDeCaja and FechaDeOperacion come
                ' from the second.
                If vtCaja.Tag = "0" Then
                    Caja0 = vtCaja
                End If
                pResultado = pResultado + 1
            End If
        Next

        Return pResultado

    End Function
#End Region

#Region "Ventas > Notas de crédito > Membrete y leyenda (065)"

    Private Sub VenNDCMembrete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenNDCMembreteYLeyenda.Click
        '
        NotasDeCreditoMembreteYLeyenda()
        '
    End Sub
    '

    Private Sub TerCliMembreteYLeyenda_Click(sender As Object, e As EventArgs) Handles TerCliMembreteYLeyenda.Click
        ' Delegates to NotasDeCreditoMembreteYLeyenda.
        NotasDeCreditoMembreteYLeyenda()
    End Sub

    Private Sub NotasDeCreditoMembreteYLeyenda()
        Dim NMYL As New frmMembreteYLeyendaNDC
        With NMYL
            .UcMembreteYLeyenda1.Servidor = gServer
            .UcMembreteYLeyenda1.BaseDeDatos = gBaseDeDatos
            .UcMembreteYLeyenda1.Almacen = gAlmacen
            .UcMembreteYLeyenda1.AlmacenNombre = gAlmacenNombre
            .UcMembreteYLeyenda1.NombreDeUsuario = gUsuario
            .UcMembreteYLeyenda1.ProcesoDeOperacion = 3
            .UcMembreteYLeyenda1.InicializarControl()
            .WindowState = FormWindowState.Normal
            .MdiParent = Me
            .Show()
        End With
    End Sub

#End Region

#Region "Compras > Sub división de producto"

    ''' <summary>
    ''' Opens the product subdivision screen as a maximized child. It is the only screen here that
    ''' gets both the national currency code and its name.
    ''' </summary>
    Private Sub ComSubDivisionDeProducto_Click(sender As Object, e As EventArgs) Handles ComSubDivisionDeProducto.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmSDProductos
        With frmC.UcSDProductos1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .MonedaNacional = gMonedaNacional
            .MonedaNacionalNombre = gMonedaNacionalNombre
            .Usuario = gUsuario.Trim
        End With
        frmC.UcSDProductos1.InicializarControl()
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComSubDivisionDeProducto_Click
#End Region

#Region "Productos/Inventario/Aplicar inventario"
    ''' <summary>
    ''' Opens the apply-inventory screen as a maximized child, following the same order: properties
    ''' first, then InicializarControl, then MdiParent and Show.
    ''' </summary>
    Private Sub ProInvAplicarInventario_Click(sender As Object, e As EventArgs) Handles ProInvAplicarInventario.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmAplicarInventarios
        With frmC.UcAplicarInventarios1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario
        End With
        frmC.UcAplicarInventarios1.InicializarControl()
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProInvAplicarInventario_Click
#End Region

#Region "Productos/Inventario/Movimientos"
    ''' <summary>
    ''' Opens inventory movements as a maximized child, using the same sequence of property setup,
    ''' InicializarControl, MdiParent and Show.
    ''' </summary>
    Private Sub ProInvMovimientos_Click(sender As Object, e As EventArgs) Handles ProInvMovimientos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmMovimientosInventario
        With frmC.UcMovimientos1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario
        End With
        frmC.UcMovimientos1.InicializarControl()
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProInvMovimientos_Click
#End Region

#Region "Facturas > Cancelar factura"
    Private Sub FacCancelarFactura_Click(sender As Object, e As EventArgs) Handles FacCancelarFactura.Click

        ' Invoice cancellation follows the same order as ticket invoicing: configure the control,
        ' initialize it, then attach it to the MDI parent and show it.
        Dim fCF As New frmCancelarFacturas
        With fCF
            With .UcCancelarFacturas1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Usuario = gUsuario

                .InicializarControl()
            End With

            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With
    End Sub
#End Region

#Region "Compras > Transferencia de producto"
    ''' <summary>
    ''' Opens product transfers as a maximized child. Unlike most screens here, no
    ''' InicializarControl call follows the property block; the form is shown with only SRV, BDD,
    ''' DGyCP, warehouse and trimmed user set.
    ''' </summary>
    Private Sub ComTransferenciaDeProducto_Click(sender As Object, e As EventArgs) Handles ComTransferenciaDeProducto.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmTransferencias
        With frmC.UcTransferencias1
            .SRV = gServer
            .BDD = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario.Trim
        End With
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComTransferenciaDeProducto_Click
#End Region

#Region "Productos > Reportes > Existencias"
    Private Sub ProRepExistencias_Click(sender As Object, e As EventArgs) Handles ProRepExistencias.Click
        ' Opens stock by warehouse as a top-level window, centered and in normal size. This
        ' handler sets no MdiParent and does not change the cursor, unlike most handlers in this
        ' file.
        Dim frm As New frmConsultaExistenciasPorAlmacen
        With frm.UcExistenciasPorAlmacen1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario
            .Prefijo = Prefijo
        End With
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Normal
        frm.Show()
    End Sub 'ProRepExistencias_Click
#End Region

#Region "Compras > Reportes > Existencias por producto"
    Private Sub ComRepExistenciasPorProducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComRepExistenciasPorProducto.Click
        Dim ECMP As New frmConsultaExistenciasPorAlmacen
        With ECMP
            .UcExistenciasPorAlmacen1.Servidor = gServer
            .UcExistenciasPorAlmacen1.BaseDeDatos = gBaseDeDatos
            .UcExistenciasPorAlmacen1.DGyCP = dsDGyCP
            .UcExistenciasPorAlmacen1.Almacen = gAlmacen
            .UcExistenciasPorAlmacen1.AlmacenNombre = gAlmacenNombre
            .UcExistenciasPorAlmacen1.Usuario = gUsuario
            .UcExistenciasPorAlmacen1.Prefijo = Prefijo
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With
    End Sub
#End Region

#Region "Compras > Reportes > Existencias por compra"
    Private Sub ComRepConsultaExistenciasPorCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComRepExistenciasPorCompra.Click
        Dim ECMP As New frmConsultaExistenciasPorCompra
        With ECMP
            .UcExistenciasPorCompra1.Servidor = gServer
            .UcExistenciasPorCompra1.BaseDeDatos = gBaseDeDatos
            .UcExistenciasPorCompra1.DGyCP = dsDGyCP
            .UcExistenciasPorCompra1.Almacen = gAlmacen
            .UcExistenciasPorCompra1.AlmacenNombre = gAlmacenNombre
            .UcExistenciasPorCompra1.Usuario = gUsuario
            .UcExistenciasPorCompra1.Prefijo = Prefijo
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With
    End Sub
#End Region

#Region "Compras > Reportes > Existencias por venta"
    Private Sub ComRepExistenciasPorVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComRepExistenciasPorVenta.Click
        Dim ECMP As New frmConsultaExistenciasPorVenta
        With ECMP
            .UcExistenciasPorVenta1.Servidor = gServer
            .UcExistenciasPorVenta1.BaseDeDatos = gBaseDeDatos
            .UcExistenciasPorVenta1.DGyCP = dsDGyCP
            .UcExistenciasPorVenta1.Almacen = gAlmacen
            .UcExistenciasPorVenta1.AlmacenNombre = gAlmacenNombre
            .UcExistenciasPorVenta1.Usuario = gUsuario
            .UcExistenciasPorVenta1.Prefijo = Prefijo
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With
    End Sub
#End Region

#Region "Compras > Conversión de unidad de medida"
    ''' <summary>
    ''' Opens unit-of-measure conversions as a maximized child. As with transfers, the form is shown
    ''' without an InicializarControl call.
    ''' </summary>
    Private Sub ComConversionUDM_Click(sender As Object, e As EventArgs) Handles ComConversionUDM.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmConversiones
        With frmC.UcConversiones1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario.Trim
        End With
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComConversionUDM_Click
#End Region

#Region "Ventas > Reportes > Existencias por venta"
    Private Sub VenRepExistenciasPorVenta_Click(sender As Object, e As EventArgs) Handles VenRepExistenciasPorVenta.Click


        ' The control receives its settings but no initialization call is made from here; the
        ' window opens centered at normal size, outside the MDI container.
        Dim fEAV As New frmConsultaExistenciasPorVenta
        With fEAV
            With .UcExistenciasPorVenta1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .AlmacenNombre = gAlmacenNombre
                .Usuario = gUsuario
                .Prefijo = Prefijo
            End With
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Show()
        End With
    End Sub
#End Region

#Region "Ventas > Pago de servicios"
    ''' <summary>
    ''' Opens a cash-register window for service payments. If the check finds no open register, the
    ''' user first picks a register and its printers in a modal dialog, then records the opening
    ''' cash fund in a second modal dialog. Only after that does a maximized, non-modal register
    ''' window open, titled with a principal/virtual instance label.
    ''' </summary>
    Private Sub VenPDCPagoDeServicios_Click(sender As Object, e As EventArgs) Handles VenPSPagoDeServicios.Click

        ' Passed to VerificaSiHayCajasAbiertas together with cXCaja and the operating date; this
        ' method never reads it afterwards.
        Dim fCaja As Object = Nothing
        ' Register number; zero means no register was chosen. The fund dialog and the register
        ' window each open only when it is greater than zero.
        Dim cXCaja As Integer = 0
        ' The printer objects and the 48/58/80 flags keep these defaults (Nothing/False) unless
        ' the opening dialog closes with "A". They are then passed unchanged to the register
        ' window.
        Dim ImpresoraT1 As Object = Nothing
        Dim ITT48 As Boolean = False
        Dim ITT58 As Boolean = False
        Dim ITT80 As Boolean = False
        Dim ImpresoraT2 As Object = Nothing
        Dim IMT48 As Boolean = False
        Dim IMT58 As Boolean = False
        Dim IMT80 As Boolean = False
        Dim ImpresoraD As Object = Nothing
        Dim InstanciaDeCaja As Object = 0

        If IsNothing(FechaDeOperacion) Then : FechaDeOperacion = Now : End If

        Dim Abierto As Integer = VerificaSiHayCajasAbiertas(cXCaja, FechaDeOperacion, fCaja)

        ' When no register is open, the instance counter restarts at -1. The increment before the
        ' title is built then yields 0, which labels the first window PRINCIPAL.
        If Abierto = 0 Then : gInstanciaDeCaja = -1 : End If

        If Abierto = 0 Then
            Dim FrmFCaja1 As New frmAbrirCaja
            With FrmFCaja1
                .UcPuntoDeVentaConfiguracion1.SVR = gServer
                .UcPuntoDeVentaConfiguracion1.BDD = gBaseDeDatos
                .UcPuntoDeVentaConfiguracion1.DGyCP = dsDGyCP
                .UcPuntoDeVentaConfiguracion1.FechaDeOperacion = Now
                .UcPuntoDeVentaConfiguracion1.Almacen = gAlmacen
                .UcPuntoDeVentaConfiguracion1.Programa = "PS"

                ' IniciarControl is called only after server, database, DGyCP, date, warehouse and
                ' program code are set, so the control starts with all of them available.
                .UcPuntoDeVentaConfiguracion1.IniciarControl()

                .StartPosition = FormStartPosition.CenterScreen

                ' Modal: execution waits here until the user closes the dialog, so the values read
                ' below reflect the user's final choices.
                .ShowDialog(Me)

                ' Only the "A" exit result copies the selected register, date, status and printer
                ' settings. Any other exit leaves cXCaja as it was, and with the initial 0 no fund
                ' dialog or register window follows.
                If .UcPuntoDeVentaConfiguracion1.Salir = "A" Then
                    FechaDeOperacion = .UcPuntoDeVentaConfiguracion1.FechaDeOperacion
                    cXCaja = .UcPuntoDeVentaConfiguracion1.CajaSeleccionada
                    Dim Estatus As String = .UcPuntoDeVentaConfiguracion1.Estatus
                    Dim Imprimir As Boolean = .UcPuntoDeVentaConfiguracion1.MostrarImpresion
                    ImpresoraT1 = .UcPuntoDeVentaConfiguracion1.ImpresoraT1
                    ITT48 = .UcPuntoDeVentaConfiguracion1.ITT48
                    ITT58 = .UcPuntoDeVentaConfiguracion1.ITT58
                    ITT80 = .UcPuntoDeVentaConfiguracion1.ITT80
                    ImpresoraT2 = .UcPuntoDeVentaConfiguracion1.ImpresoraT2
                    IMT48 = .UcPuntoDeVentaConfiguracion1.IMT48
                    IMT58 = .UcPuntoDeVentaConfiguracion1.IMT58
                    IMT80 = .UcPuntoDeVentaConfiguracion1.IMT80
                    ImpresoraD = .UcPuntoDeVentaConfiguracion1.ImpresoraD
                End If
            End With

            ' Disposed only after all needed values have been copied out. A form shown with
            ' ShowDialog is not disposed automatically when it closes.
            FrmFCaja1.Dispose()

            ' The opening cash fund is captured modally for the chosen register and date before
            ' the register window is created. A fresh session therefore always passes through this
            ' dialog first.
            If cXCaja > 0 Then
                Dim frmf As New frmFondoDeCaja
                With frmf
                    .UcFondoDeCaja1.Almacen = gAlmacen
                    .UcFondoDeCaja1.Caja = cXCaja
                    .UcFondoDeCaja1.FechaDeOperacion = FechaDeOperacion
                    .UcFondoDeCaja1.Servidor = gServer
                    .UcFondoDeCaja1.BaseDeDatos = gBaseDeDatos
                    .UcFondoDeCaja1.IniciarControl()

                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog(Me)
                    ' Disposed inside the With block right after the modal dialog returns; nothing
                    ' is read back from the fund control.
                    .Dispose()

                End With
            End If
        End If

        If cXCaja > 0 Then
            Dim frmCE As New frmCajaEgresos

            ' Every property, including all printer settings, is assigned before
            ' LecturasYAsignacionesIniciales runs. That call comes last so the initial reads see
            ' the full configuration.
            With frmCE.UcCajaEgresos1
                .FechaDeOperacion = FechaDeOperacion
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Caja = cXCaja
                .MonedaNacional = gMonedaNacional
                .Usuario = gNombre
                .ImpresoraT1 = ImpresoraT1
                .ITT48 = ITT48
                .ITT58 = ITT58
                .ITT80 = ITT80
                .ImpresoraT2 = ImpresoraT2
                .IMT48 = IMT48
                .IMT58 = IMT58
                .IMT80 = IMT80
                .ImpresoraD = ImpresoraD
                .LecturasYAsignacionesIniciales()
            End With


            frmCE.WindowState = FormWindowState.Maximized

            ' Each new register window increments the global counter. Example: the first session
            ' after a reset goes from -1 to 0 (PRINCIPAL). A later click while a register is
            ' already open goes from 0 to 1 and gives "VIRTUAL 01".
            gInstanciaDeCaja = gInstanciaDeCaja + 1

            ' Only counter values above zero get the VIRTUAL label, padded to two digits by the
            ' "00" format (3 becomes "03").
            If gInstanciaDeCaja > 0 Then
                InstanciaDeCaja = "VIRTUAL " & Format(gInstanciaDeCaja, "00")
            Else : InstanciaDeCaja = "PRINCIPAL"
            End If

            ' Builds the title from the register number padded to three digits (7 becomes "007"),
            ' the instance label, the upper-cased trimmed user name and the operating date as
            ' yyyy-MM-dd.
            frmCE.Text = "CAJA " & Format(cXCaja, "000") & " " & InstanciaDeCaja & " USUARIO:[" & gNombre.ToUpper.Trim & "] FECHA DE OPERACION:[" & Format(FechaDeOperacion, "yyyy-MM-dd") & "]"
            ' The window keeps its instance number in Tag, so each open register window can be
            ' told apart by it.
            frmCE.Tag = gInstanciaDeCaja

            frmCE.WindowState = FormWindowState.Maximized
            ' Shown non-modally and without MdiParent, so the register runs as its own top-level
            ' window and the menu stays usable for further sessions.
            frmCE.Show()
        End If
    End Sub
#End Region

#Region "Ventas > Abonar a crédito"
    Private Sub VenAACAbonarCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles VenAACAbonarCredito.Click
        '
        CuentasPorCobrar()
        '
    End Sub
#End Region

#Region "Terceros > Clientes > Cuentas por cobrar"
    Private Sub TerCliCuentasPorCobrar_Click(sender As Object, e As EventArgs) Handles TerCliCuentasPorCobrar.Click
        ' Delegates the work to CuentasPorCobrar.
        CuentasPorCobrar()
    End Sub

    Private Sub CuentasPorCobrar()
        Dim Caja As Object = Nothing
        Dim NumeroDeCaja As Integer = 0
        Dim ImpresoraT1 As Object = Nothing
        Dim ITT48 As Boolean = False
        Dim ITT58 As Boolean = False
        Dim ITT80 As Boolean = False
        Dim ImpresoraT2 As Object = Nothing
        Dim IMT48 As Boolean = False
        Dim IMT58 As Boolean = False
        Dim IMT80 As Boolean = False
        Dim ImpresoraD As Object = Nothing
        Dim InstanciaDeCaja As Object = 0
        If IsNothing(FechaDeOperacion) = True Then FechaDeOperacion = Now
        Dim CajasAbiertas As Integer = VerificaSiHayCajasAbiertas(NumeroDeCaja, FechaDeOperacion, Caja)
        If CajasAbiertas = 0 Then gInstanciaDeCaja = -1
        If CajasAbiertas = 0 Then
            Dim AbrirCaja As New frmAbrirCaja
            With AbrirCaja
                .UcPuntoDeVentaConfiguracion1.SVR = gServer
                .UcPuntoDeVentaConfiguracion1.BDD = gBaseDeDatos
                .UcPuntoDeVentaConfiguracion1.DGyCP = dsDGyCP
                .UcPuntoDeVentaConfiguracion1.FechaDeOperacion = Now
                .UcPuntoDeVentaConfiguracion1.Almacen = gAlmacen
                .UcPuntoDeVentaConfiguracion1.Programa = "CXC"
                .UcPuntoDeVentaConfiguracion1.IniciarControl()
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog(Me)
                If .UcPuntoDeVentaConfiguracion1.Salir = "A" Then
                    FechaDeOperacion = .UcPuntoDeVentaConfiguracion1.FechaDeOperacion
                    NumeroDeCaja = .UcPuntoDeVentaConfiguracion1.CajaSeleccionada
                    Dim Est As Object = .UcPuntoDeVentaConfiguracion1.Estatus
                    Dim Imp As Object = .UcPuntoDeVentaConfiguracion1.MostrarImpresion
                    ImpresoraT1 = .UcPuntoDeVentaConfiguracion1.ImpresoraT1
                    ITT48 = .UcPuntoDeVentaConfiguracion1.ITT48
                    ITT58 = .UcPuntoDeVentaConfiguracion1.ITT58
                    ITT80 = .UcPuntoDeVentaConfiguracion1.ITT80
                    ImpresoraT2 = .UcPuntoDeVentaConfiguracion1.ImpresoraT2
                    IMT48 = .UcPuntoDeVentaConfiguracion1.IMT48
                    IMT58 = .UcPuntoDeVentaConfiguracion1.IMT58
                    IMT80 = .UcPuntoDeVentaConfiguracion1.IMT80
                    ImpresoraD = .UcPuntoDeVentaConfiguracion1.ImpresoraD
                End If
            End With
            AbrirCaja.Dispose()
            If NumeroDeCaja > 0 Then
                Dim NFC As New frmFondoDeCaja
                With NFC
                    .UcFondoDeCaja1.Almacen = gAlmacen
                    .UcFondoDeCaja1.Caja = NumeroDeCaja
                    .UcFondoDeCaja1.FechaDeOperacion = FechaDeOperacion
                    .UcFondoDeCaja1.Servidor = gServer
                    .UcFondoDeCaja1.BaseDeDatos = gBaseDeDatos
                    .UcFondoDeCaja1.IniciarControl()
                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog(Me)
                    If .UcFondoDeCaja1.TotalEfectivo <= 0 Then NumeroDeCaja = 0
                End With
                NFC.Dispose()
            End If
        End If
        If NumeroDeCaja > 0 Then
            Dim NCCxC As New frmCajaAbonos
            With NCCxC
                .UcCajaAbonos1.FechaDeOperacion = FechaDeOperacion
                .UcCajaAbonos1.Servidor = gServer
                .UcCajaAbonos1.BaseDeDatos = gBaseDeDatos
                .UcCajaAbonos1.DGyCP = dsDGyCP
                .UcCajaAbonos1.Almacen = gAlmacen
                .UcCajaAbonos1.Caja = NumeroDeCaja
                .UcCajaAbonos1.MonedaNacional = gMonedaNacional
                .UcCajaAbonos1.Usuario = gNombre
                .UcCajaAbonos1.ImpresoraT1 = ImpresoraT1
                .UcCajaAbonos1.ITT48 = ITT48
                .UcCajaAbonos1.ITT58 = ITT58
                .UcCajaAbonos1.ITT80 = ITT80
                .UcCajaAbonos1.ImpresoraT2 = ImpresoraT2
                .UcCajaAbonos1.IMT48 = IMT48
                .UcCajaAbonos1.IMT58 = IMT58
                .UcCajaAbonos1.IMT80 = IMT80
                .UcCajaAbonos1.ImpresoraD = ImpresoraD
                .UcCajaAbonos1.LecturasYAsignacionesIniciales()
                .WindowState = FormWindowState.Maximized
                gInstanciaDeCaja = gInstanciaDeCaja + 1
                If gInstanciaDeCaja > 0 Then
                    InstanciaDeCaja = "VIRTUAL " & Format(gInstanciaDeCaja, "00")
                Else
                    InstanciaDeCaja = "PRINCIPAL"
                End If
                .Text = "CAJA " & Format(NumeroDeCaja, "000") & " " & InstanciaDeCaja & " USUARIO:[" & gNombre.ToUpper.Trim & "] FECHA DE OPERACION:[" & Format(FechaDeOperacion, "yyyy-MM-dd") & "]"
                .Tag = gInstanciaDeCaja
                .WindowState = FormWindowState.Maximized
                .Show()
            End With
        End If
    End Sub
#End Region

#Region "Facturas > Facturar ticket"
    Private Sub FacFacturarTicket_Click(sender As Object, e As EventArgs) Handles FacFacturarTicket.Click

        ' Ticket invoicing is initialized with connection, data set, warehouse and user before it
        ' becomes an MDI child, then opens maximized.
        Dim fFV As New frmFacturarTicket
        With fFV
            With .UcFacturarVenta1
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Usuario = gUsuario

                .InicializarControl()
            End With
            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With

    End Sub
#End Region

#Region "Ventas > Notas de crédito > Devolución y Terceros > Clientes > Devoluciones > Devolución"
    Private Sub VenNDCNotasDeCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenNDCDevolucion.Click
        '
        NotasDeCreditoCliente()
        '
    End Sub

    Private Sub TerCliDevDevolucion_Click(sender As Object, e As EventArgs) Handles TerCliDevDevolucion.Click
        ' Delegates to NotasDeCreditoCliente.
        NotasDeCreditoCliente()
    End Sub
    Private Sub NotasDeCreditoCliente()
        Dim USP As New frmNotasDeCredito
        With USP
            .UcNotasDeCredito1.SRV = gServer
            .UcNotasDeCredito1.BDD = gBaseDeDatos
            .UcNotasDeCredito1.MostrarBotones = "1111"
            .UcNotasDeCredito1.DGyCP = dsDGyCP
            .UcNotasDeCredito1.Almacen = gAlmacen
            .UcNotasDeCredito1.NombreDeUsuario = gUsuario
            .UcNotasDeCredito1.VersionFactura = VersionFactura
            .UcNotasDeCredito1.MonedaNacional = gMonedaNacional
            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With
    End Sub
#End Region

#Region "Ventas > Cotizar"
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

    ''' <summary>
    ''' Same counting rule as VerificaSiHayCajasAbiertas, applied to frmCotizador forms: the number
    ''' comes from the last match, and Cotizador0 is the last match tagged "0".
    ''' </summary>
    Private Function VerificaSiHayCotizadoresAbiertos(ByRef NumeroDeCotizador As Integer,
    ByRef Cotizador0 As frmCotizador) As Integer
        Dim pResultado As Integer = 0

        Cotizador0 = Nothing
        For Each vtCotizador As frmCotizador In Windows.Forms.Application.OpenForms().OfType(Of frmCotizador)
            If vtCotizador.Name.Trim() = "frmCotizador" Then
                NumeroDeCotizador = vtCotizador.NumeroDeCotizador
                If vtCotizador.Tag = "0" Then
                    Cotizador0 = vtCotizador
                End If
                pResultado = pResultado + 1
            End If
        Next

        Return pResultado

    End Function
#End Region

End Class
