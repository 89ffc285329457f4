Imports System.Data.OleDb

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
    Private Sub mdiMenuPrincipal_Load(sender As Object, e As EventArgs)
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
    ''' KeyData holds the whole key combination, so only plain Alt+C, Alt+O or Alt+P match.
    ''' Alt+Shift+C, for instance, falls through and does nothing.
    ''' </summary>
    Private Sub mdiMenuPrincipal_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyData
            Case Keys.Alt Or Keys.C
                VenCotizar_Click(sender, e)

            Case Keys.Alt Or Keys.O
                VenOperarCaja_Click(sender, e)

            Case Keys.Alt Or Keys.P
                ProProCatalogo_Click(sender, e)

        End Select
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
                If gServer.Trim = "" Then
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

End Class
