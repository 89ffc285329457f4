' Guides a user through first-time access setup: it registers contact details with a remote
' licensing service, obtains and validates a product number, reads the server, instance and port
' assigned to that product, then creates or reuses a SQL Server database, records that choice,
' creates an administrator user and generates a demonstration key file. A separate path checks for
' a recorded payment and downloads a permanent key file into the application folder. Host code
' sets the public properties and then calls MuestraLaInformacionRecopilada, which arranges tabs
' and buttons; after that, the user's clicks drive every later step. The steps share state through
' the Cliente and ClienteYR fields and through the text boxes, which later steps read directly
' rather than receiving values as arguments. On full success btnAceptar_Click sets the licence
' fields, saves the product number to the settings store and raises CerrarElControl so the host
' can restart.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.IO

Public Class ucConfiguraAcceso

#Region "DECLARACION DE VARIABLES"
    Private Cliente As Integer = 0
    ''' <summary>
    ''' True only when registration reported the contact data as already registered (Resultado
    ''' "REG"). btnSiguienteDP_Click uses it to offer the customer's existing databases. It is reset
    ''' to False at the start of every registration attempt and again on error.
    ''' </summary>
    Private ClienteYR As Boolean = False
    Private ArrBDD() As Integer

    ''' <summary>
    ''' Backing fields for the public properties below. They are public themselves, so host code can
    ''' set them directly or through the properties; MuestraLaInformacionRecopilada reads them
    ''' through the properties.
    ''' </summary>
    Public pNDP As String = "" 'Numero de producto
    Public pSRV As String = "" 'Nombre del servidor
    Public pINS As String = "" 'Instancia
    Public pPTO As String = "" 'Puerto
    Public pBDD As String = "" 'Nombre de Base de datos
    Public pTDA As String = "" 'Tienda
    Public pFL As String = "" 'Nombre del archivo llave

    'Propiedades para llaves de LLAVE DE DEMOSTRACION
    Public pServidor As String = ""
    ''' <summary>
    ''' pServidor and pBaseDeDatos are written only after a successful Aceptar or permanent-licence
    ''' flow, copied from the server and database boxes, so the host can read what was configured.
    ''' </summary>
    Public pBaseDeDatos As String = ""

    ''' <summary>
    ''' Outcome flag held as text. It starts as "NOK", becomes "OK" only at the end of a successful
    ''' Aceptar or permanent-licence flow, and is set back to "NOK" when Aceptar fails.
    ''' </summary>
    Public pLicenciaOK As String = "NOK"
    ''' <summary>
    ''' Decides whether the permanent-licence button is shown (through the LICDEF setter) and
    ''' whether MuestraLaInformacionRecopilada locks the product number box.
    ''' </summary>
    Public pLicenciaDefinitiva As Boolean = False
    ''' <summary>
    ''' Completion code: btnAceptar_Click sets it to 0 on success and 9999 on failure; the
    ''' permanent-licence flow leaves it unchanged.
    ''' </summary>
    Public pCodigoDeFinalizacion As Integer = 0

    'LLAVES PARA EL REGISTRO
#Region "Llaves para el acceso al registro"
    ''' <summary>
    ''' Registry location plus one value name per setting, matching the public properties NDP
    ''' through FL.
    ''' </summary>
    Dim KeyPath As String = "Software\BELTAVEL"
    Dim ValorNDP As String = "NDP" 'Numero de producto
    Dim ValorSVR As String = "SVR" 'Nombre del servidor
    Dim ValorINS As String = "INS" 'Instancia
    Dim ValorPTO As String = "PTO" 'Puerto
    Dim ValorBDD As String = "BDD" 'Nombre de Base de datos
    Dim ValorTDA As String = "TDA" 'Tienda
    Dim ValorFL As String = "FL" 'Nombre del archivo llave
#End Region

    ''' <summary>
    ''' Helper objects created with the control. oProcGenerales fills the database combo and filters
    ''' keystrokes, oMantClientes sends the trial registration, and oLicencias requests product
    ''' numbers from the licensing service.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oMantClientes As New clsAVI7N.clsMantClientes
    Dim oLicencias As New clsAVI7N.clsNumerosDeLicencia

    'El sistema se cierra para reiniciarse
    Public Event CerrarElControl()

#End Region

#Region "PROPIEDADES DEL COMPONENTE"
    'PROPIEDADES QUE RECIBEN LOS ELEMENTOS ENCONTRADOS
    Public Property NDP() As String
        Get
            Return pNDP
        End Get
        Set(ByVal Value As String)
            pNDP = Value
        End Set
    End Property

    Public Property SRV() As String
        Get
            Return pSRV
        End Get
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property

    Public Property INS() As String
        Get
            Return pINS
        End Get
        Set(ByVal Value As String)
            pINS = Value
        End Set
    End Property

    Public Property PTO() As String
        Get
            Return pPTO
        End Get
        Set(ByVal Value As String)
            pPTO = Value
        End Set
    End Property

    Public Property BDD() As String
        Get
            Return pBDD
        End Get
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public Property TDA() As String
        Get
            Return pTDA
        End Get
        Set(ByVal Value As String)
            pTDA = Value
        End Set
    End Property

    Public Property FL() As String
        Get
            Return pFL
        End Get
        Set(ByVal Value As String)
            pFL = Value
        End Set
    End Property

    Public Property LICOK() As String
        Get
            Return pLicenciaOK
        End Get
        Set(ByVal Value As String)
            pLicenciaOK = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as String although the field is Boolean. The setter converts with CBool, so "True",
    ''' "False" or numeric text such as "1" and "0" are accepted, while other text throws
    ''' InvalidCastException. The getter returns the Boolean converted to text.
    ''' </summary>
    Public Property LICDEF() As String
        Get
            Return pLicenciaDefinitiva
        End Get
        Set(ByVal Value As String)
            pLicenciaDefinitiva = CBool(Value)
            ' Setting the value immediately shows or hides the permanent-licence button, so the
            ' host can set it before or after MuestraLaInformacionRecopilada; that method then
            ' sets the button's Enabled state again.
            Call MostrarBotonLicenciaDefinitiva(pLicenciaDefinitiva)
        End Set
    End Property

    Public Property CodigoDeFinalizacion() As Integer
        Get
            Return pCodigoDeFinalizacion
        End Get
        Set(ByVal Value As Integer)
            pCodigoDeFinalizacion = Value
        End Set
    End Property

#End Region

#Region "Funciones y Procedimientos Privados"
    ''' <summary>
    ''' Records the product's server, instance and port, the second (L) server, instance and port,
    ''' the database name and the TDA and FL values through a stored procedure on the CC connection.
    ''' It returns True only when the procedure returns a first row whose Resultado is "OK". An
    ''' empty result, any other value, or an exception (reported in a message box) gives False. Both
    ''' callers pass TDA 0 and FL 1.
    ''' </summary>
    Private Function Actualiza_SIPBAF(Serie As String, SRV As String, INS As String, PTO As Integer, SRVL As String, INSL As String, PTOL As Integer, BDD As String, TDA As Integer, FL As Integer) As Boolean
        Dim ProcesoExitoso As Boolean = False

        ' The cursor is restored after the Try block, so it goes back to default on both the
        ' success and the failure path.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim OracleReader As OleDbDataReader = Nothing
            ' A new connection is opened for each call, and Using disposes it even when an
            ' exception is thrown.
            Using cnn As New OleDbConnection(CC)
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_ActualizaAVI7_SIPBAF"
                ' Only Serie and BDD are trimmed here; the server and instance strings are sent as
                ' the caller passed them.
                cmd.Parameters.AddWithValue("@Serie", Serie.Trim)
                cmd.Parameters.AddWithValue("@SRV", SRV)
                cmd.Parameters.AddWithValue("@INS", INS)
                cmd.Parameters.AddWithValue("@PTO", PTO)
                cmd.Parameters.AddWithValue("@SRVL", SRVL)
                cmd.Parameters.AddWithValue("@INSL", INSL)
                cmd.Parameters.AddWithValue("@PTOL", PTOL)
                cmd.Parameters.AddWithValue("@BDD", BDD.Trim)
                cmd.Parameters.AddWithValue("@TDA", TDA)
                cmd.Parameters.AddWithValue("@FL", FL)
                cnn.Open()
                OracleReader = cmd.ExecuteReader()
                ' Only the first row returned is examined.
                If OracleReader.HasRows Then
                    OracleReader.Read()
                    If OracleReader.Item("Resultado") = "OK" Then
                        ProcesoExitoso = True
                    End If
                End If
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al actualizar SIP.BAF " & ex.Message, MsgBoxStyle.Exclamation, "BASE DE DATOS")
            ProcesoExitoso = False
        End Try
        Me.Cursor = Cursors.Default
        Return ProcesoExitoso
    End Function

    ''' <summary>
    ''' Sends the personal data to the remote trial-registration service and turns the reply into a
    ''' code. The codes are 0 for failure ("NOK" or an exception), 1 for a newly registered customer
    ''' and 2 when the data already belonged to a customer. For codes 1 and 2 the customer number is
    ''' written into tbCliente, and ClienteYR is set only for code 2. If the reply has no rows, or
    ''' Resultado holds an unrecognised value, the initial 1 is returned unchanged.
    ''' </summary>
    Private Function btnRegistrarDatosClick() As Integer
        Dim Resultado As Integer = 1
        Dim reader As OleDbDataReader = Nothing
        Dim Nombre As Object = Nothing
        Dim Celular As Object = Nothing
        Dim TelefonoFijo As Object = Nothing
        Dim CorreoElectronico As Object = Nothing
        ClienteYR = False

        ' The business name is sent only when the personal name is empty. When both are filled,
        ' the personal name is sent. When both are empty, Nothing is sent rather than an empty
        ' string.
        If tbNombre.Text.Trim.Length > 0 Then
            If tbRazonSocial.Text.Trim.Length > 0 Then
                Nombre = tbNombre.Text.Trim
            Else
                Nombre = tbNombre.Text.Trim
            End If
        Else
            If tbRazonSocial.Text.Trim.Length > 0 Then
                Nombre = tbRazonSocial.Text.Trim
            End If
        End If

        ' Each phone is sent only when it is non-empty; an empty one stays Nothing. Example:
        ' mobile "5512345678" with an empty landline sends that mobile and Nothing for the
        ' landline.
        If tbCelular.Text.Trim.Length > 0 Then
            If tbTelefonoFijo.Text.Trim.Length > 0 Then
                Celular = tbCelular.Text.Trim
                TelefonoFijo = tbTelefonoFijo.Text.Trim
            Else
                Celular = tbCelular.Text.Trim
            End If
        Else
            If tbTelefonoFijo.Text.Trim.Length > 0 Then
                TelefonoFijo = tbTelefonoFijo.Text.Trim
            End If
        End If

        ' The email is always sent as trimmed text, even when empty.
        CorreoElectronico = tbCorreoElectronico.Text.Trim
        Try
            ' Registration goes through oMantClientes to the remote service rather than the CC
            ' connection. The reply's first row carries Resultado and, on success or "REG", the
            ' Cliente number.
            reader = oMantClientes.RegistrarPeriodoDePrueba("AVI7SyraLor", "licencias.proveedor.example,3057", Nombre, TelefonoFijo, Celular, CorreoElectronico)
            If reader.HasRows = True Then
                reader.Read()
                If reader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.proveedor.example para asesoria tecnica.", _
                           vbInformation, "ERROR AL REGISTRAR CLIENTE")
                    Resultado = 0
                ElseIf reader("Resultado") = "OK" Then
                    tbCliente.Text = reader("Cliente")
                    MsgBox("Se le ha asignado el numero [" & reader("Cliente") & "] como numero de cliente.", vbInformation, "CLIENTE REGISTRADO")
                    Resultado = 1
                ElseIf reader("Resultado") = "REG" Then
                    tbCliente.Text = reader("Cliente")
                    ClienteYR = True
                    MsgBox("Sus datos ya se encuentran registrados como cliente numero [" & reader("Cliente") & "] Se asignará la base de datos correspondiente.", vbInformation, "CLIENTE YA REGISTRADO")
                    Resultado = 2
                End If
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.proveedor.example para asesoria tecnica.", _
                   vbInformation, "ERROR AL REGISTRAR CLIENTE")
            Resultado = 0
            ClienteYR = False
        End Try
        btnRegistrarDatosClick = Resultado
    End Function

    Private Function CorreoValido(ByVal eMail As String) As Boolean
        ' Returns true if correo is valid 

        Dim valid As Boolean = True
        'La siguiente expresion regular checa, entre otras cosas
        'que el TLD sea de 2 a 9 caracteres y que en el nombre de
        'dominio no aparezcan simbolos extraños
        Dim regexCorreoValido As String = _
       "^([0-9a-zñ\-A-ZÑ]([-\.\w]*[0-9a-zñ\-A-ZÑ])*@" + _
       "([0-9a-zñ\-A-ZÑ][-\w]*[0-9a-zñ\-A-ZÑ]\.)+[a-zñA-ZÑ]{2,9})$"

        Dim regCorre As New Regex(regexCorreoValido)
        If Not regCorre.IsMatch(eMail) Then
            ' correo did not match the regular expression
            valid = False
        End If
        Return valid
    End Function

    ''' <summary>
    ''' Connects to the master catalog of the server in tbServidor at the port in tbPuerto and runs
    ''' the procedure that creates the named database. The data source is "server,port" with no
    ''' instance; for example, "srv01" and "1433" give "srv01,1433". Unlike
    ''' ValidaElNombreDeBDDAUtilizar, the instance box is not used here. The method returns True
    ''' only when the first column of the first returned row equals the expected marker text;
    ''' anything else, or an exception, returns False.
    ''' </summary>
    Private Function CreaNuevaBaseDeDatos(ByVal NombreBDD As String) As Boolean
        Dim ProcesoExitoso As Boolean = False
        Dim Servir As String = ""

        Me.Cursor = Cursors.WaitCursor
        Servir = tbServidor.Text.Trim
        Servir = Servir & "," & tbPuerto.Text.Trim

        Try
            Dim OracleReader As OleDbDataReader = Nothing
            Using cnn As New OleDbConnection("Provider=SqlOleDB;Data Source=" & Servir & "; Initial Catalog=master; User Id=sa; Password=<PASSWORD>")
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_CreaNuevaBaseDeDatosAVI7"
                cmd.Parameters.AddWithValue("@NombreBDD", NombreBDD.Trim)
                cnn.Open()
                OracleReader = cmd.ExecuteReader()
                If OracleReader.HasRows Then
                    OracleReader.Read()
                    ' Column 0 is read by position, so the procedure's first column must carry the
                    ' marker.
                    If OracleReader(0) = "AVI7Master" Then
                        ProcesoExitoso = True
                    End If
                End If
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de base de datos. [Err.003] " & ex.Message, MsgBoxStyle.Exclamation, "BASE DE DATOS")
            ProcesoExitoso = False
        End Try
        Me.Cursor = Cursors.Default
        CreaNuevaBaseDeDatos = ProcesoExitoso
    End Function

    ''' <summary>
    ''' Removes every occurrence of the fixed database prefix from the given name, even one in the
    ''' middle, then connects to the prefixed database on server,port. It runs the procedure that
    ''' records an administrator in group 1 whose profile is the unprefixed name. A name typed with
    ''' or without the prefix therefore gives the same catalog and profile, for example profile
    ''' "Tienda". It returns True only when the first row's Resultado is "OK".
    ''' </summary>
    Private Function CreaUsuarioAdministrador(ByVal NombreBDD As String) As Boolean
        Dim ProcesoExitoso As Boolean = False
        Dim Servir As String = ""
        Me.Cursor = Cursors.WaitCursor
        Servir = tbServidor.Text.Trim
        Servir = Servir & "," & tbPuerto.Text.Trim
        NombreBDD = Replace(NombreBDD.Trim, "AVI7", "")
        Try
            Dim OracleReader As OleDbDataReader = Nothing
            ' The catalog is rebuilt as the prefix plus the stripped name, so it matches the
            ' database that CreaNuevaBaseDeDatos created from the same box text.
            Using cnn As New OleDbConnection("Provider=SqlOleDB;Data Source=" & Servir.Trim & "; Initial Catalog=AVI7" & NombreBDD.Trim & "; User Id=sa; Password=<PASSWORD>")
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_GrabarUsuarioAdministrador"
                cmd.Parameters.AddWithValue("@Grupo", 1)
                cmd.Parameters.AddWithValue("@Perfil", NombreBDD.Trim)
                cmd.Parameters.AddWithValue("@Nombre", "Administrador Local del Sistema AVI")
                cmd.Parameters.AddWithValue("@Ubicacion", "Direccion General")
                cnn.Open()
                OracleReader = cmd.ExecuteReader()
                If OracleReader.HasRows Then
                    OracleReader.Read()
                    If OracleReader("Resultado") = "OK" Then
                        ProcesoExitoso = True
                    End If
                End If
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro del usuario administrador de base de datos. " & ex.Message, MsgBoxStyle.Exclamation, "ADMINISTRADOR LOCAL DE BASE DE DATOS")
            ProcesoExitoso = False
        End Try
        Me.Cursor = Cursors.Default
        CreaUsuarioAdministrador = ProcesoExitoso
    End Function

    ''' <summary>
    ''' Runs the same per-customer database procedure as MostrarBasesDeDatosDelCliente, but passes
    ''' the customer as a string.
    ''' </summary>
    Private Function ConsultarBasesDeDatosRegistradas(Cliente As String) As OleDbDataReader
        Dim reader As OleDbDataReader = Nothing 'Recibe el resultado de la consulta
        Me.Cursor = Cursors.WaitCursor
        Try
            Using cnn As New OleDbConnection(CC)
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_BDDPorClienteAVI7"
                cmd.Parameters.AddWithValue("@Cliente", Cliente)
                cnn.Open()
                cmd.ExecuteReader()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al leer bases de datos por cliente.", MsgBoxStyle.Exclamation, "ERROR EN BASES DE DATOS")
            reader = Nothing
        End Try
        Me.Cursor = Cursors.Default
        ConsultarBasesDeDatosRegistradas = reader
    End Function

    ''' <summary>
    ''' Fetches the key file for the trimmed text of tbNumeroDeProducto and writes its bytes to
    ''' avicnfg.cfg in the startup folder. The result starts as True and becomes False on a non-OK
    ''' Resultado, a write error, a file missing after the write, or a database exception. An empty
    ''' result set leaves it True.
    ''' </summary>
    Private Function DescargarArchivoLlave(ByVal NumeroDeProducto As String) As Boolean
        Dim ProcesoOK As Boolean = True

        Me.Cursor = Cursors.WaitCursor
        Try
            Dim reader As OleDbDataReader = Nothing
            Using cnn As New OleDbConnection(CC)
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_DescargaArchivoLlaveAVI7"
                cmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)
                cnn.Open()
                reader = cmd.ExecuteReader
                If reader.HasRows Then
                    reader.Read()
                    If reader("Resultado") = "OK" Then
                        Try
                            'Crear el archivo de configuracion
                            Dim LlaveDescargada() As Byte = CType(reader("Llave"), Byte())

                            ' FileMode.Create replaces any existing file, so a shorter key never
                            ' leaves old trailing bytes behind.
                            Dim Archivo As New FileStream(Application.StartupPath & "\avicnfg.cfg", FileMode.Create)
                            Archivo.Write(LlaveDescargada, 0, Convert.ToInt32(LlaveDescargada.Length))
                            ' Cerrar archivo
                            Archivo.Close()
                            'Verificar que el archivo haya sido creado
                            If File.Exists(Application.StartupPath & "\avicnfg.cfg") = False Then
                                MsgBox("No se genero el archivo (avicnfg.cfg).", vbCritical, "CREAR ARCHIVO .CFG")
                                ProcesoOK = False
                            End If
                        Catch ex As Exception
                            MsgBox("Error al generar el archivo (avicnfg.cfg).", vbCritical, "CREAR ARCHIVO .CFG")
                            ProcesoOK = False
                        End Try
                    Else
                        MsgBox("Ha ocurrido un error al obtener el archivo llave.1.", vbExclamation, "ERROR EN ARCHIVO LLAVE")
                        ProcesoOK = False
                    End If
                End If
                reader.Close()
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al obtener el archivo llave.2.", vbExclamation, "ERROR EN ARCHIVO LLAVE")
            ProcesoOK = False
        End Try
        Me.Cursor = Cursors.Default
        DescargarArchivoLlave = ProcesoOK
    End Function

    ''' <summary>
    ''' First reads the serial of the user's home drive, then asks the server to record that serial
    ''' against the product and start its usage period. On Resultado "OK" it returns True and builds
    ''' a demonstration key with type "D", today's date as yyyy/MM/dd, the Cliente field, the
    ''' server, instance and port boxes, the prefixed database name and the startup folder. A non-OK
    ''' reply shows the server's Mensaje column and returns False. An empty reply also returns
    ''' False.
    ''' </summary>
    Private Function GeneraArchivoLlaveDeDemostracion(ByVal NumeroDeProducto As String) As Boolean
        Dim ProcesoOK As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim IDFD As Object = Nothing
            Dim reader As OleDbDataReader = Nothing
            ' Must run before the procedure call, because the serial it fills is sent as
            ' @SerieDeDD and also stored in the key.
            NumDeSerieDD(IDFD)
            Using cnn As New OleDbConnection(CC)
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 60
                cmd.CommandText = "sp_ActualizaDDyPeriodoDeUsoAVI7"
                cmd.Parameters.AddWithValue("@NumDeProducto", NumeroDeProducto)
                cmd.Parameters.AddWithValue("@SerieDeDD", IDFD)
                cnn.Open()
                reader = cmd.ExecuteReader()
                If reader.HasRows Then
                    reader.Read()
                    If reader("Resultado") = "OK" Then
                        ProcesoOK = True
                        'Crear el archivo LLAVE
                        Dim Mensaje As String = Nothing
                        Dim oLlaveDemostracion As New dllKeyGen7.clsKeyGen7
                        oLlaveDemostracion.NumeroDeProducto = NumeroDeProducto
                        oLlaveDemostracion.NumeroDeDiscoDuro = IDFD
                        oLlaveDemostracion.TipoDeLicencia = "D" 'D=Demostracion, P=Permanente
                        oLlaveDemostracion.FechaDeInicio = Format(Now(), "yyyy/MM/dd")
                        ' This is the field set by btnValidarClick; if validation never succeeded
                        ' it is still 0.
                        oLlaveDemostracion.Cliente = Cliente
                        oLlaveDemostracion.Servidor = tbServidor.Text.Trim
                        oLlaveDemostracion.Instancia = tbInstancia.Text.Trim
                        oLlaveDemostracion.Puerto = tbPuerto.Text.Trim
                        ' The database name here is the fixed prefix followed by the box text as
                        ' typed.
                        oLlaveDemostracion.BaseDeDatos = "AVI7" & tbBaseDeDatos.Text.Trim
                        oLlaveDemostracion.RutaAplicacion = Application.StartupPath
                        oLlaveDemostracion.KeyGen7()
                        Mensaje = oLlaveDemostracion.MensajeError
                        ' Any non-empty text from the generator is shown as an error, but
                        ' ProcesoOK stays True. If MensajeError were Nothing, Trim would throw and
                        ' the outer Catch would return False.
                        If Mensaje.Trim > "" Then
                            MsgBox(Mensaje, MsgBoxStyle.Critical, "ERROR AL CREAR ARCHIVO LLAVE")
                        End If
                    Else
                        MsgBox(reader("Mensaje"), MsgBoxStyle.Exclamation, "BASE DE DATOS")
                        ProcesoOK = False
                    End If
                End If
                reader.Close()
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de generacion de llave de demostracion. " & ex.Message, MsgBoxStyle.Exclamation, "BASE DE DATOS")
            ProcesoOK = False
        End Try
        Me.Cursor = Cursors.Default
        GeneraArchivoLlaveDeDemostracion = ProcesoOK
    End Function

    ''' <summary>
    ''' Looks up the databases already registered for a customer. With no rows, the proposed name
    ''' becomes the selection and True is returned. With rows, the BDD and Cliente columns fill a
    ''' combo in a modal picker. The result is True only when the user accepts with a non-empty
    ''' choice, which is then written to BDDSeleccionada. Cancelling or an empty choice returns
    ''' False and leaves BDDSeleccionada unchanged.
    ''' </summary>
    Private Function MostrarBasesDeDatosDelCliente(Cliente As Integer, BDDPropuesta As String, ByRef BDDSeleccionada As String) As Boolean
        Dim DevolverExitoso As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        Try
            Dim reader As OleDbDataReader = Nothing
            Using cnn As New OleDbConnection(CC)
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_BDDPorClienteAVI7"
                cmd.Parameters.AddWithValue("@Cliente", Cliente)
                cnn.Open()
                reader = cmd.ExecuteReader()
                If reader.HasRows = True Then
                    Dim ds As New DataSet
                    ds.Tables.Add("BDDCliente")
                    ' Load reads every row into the table before the dialog opens, so the user's
                    ' choice comes from the table rather than from the open reader.
                    ds.Tables("BDDCliente").Load(reader)
                    If ds.Tables("BDDCliente").Rows.Count > 0 Then
                        Dim oFrm As New frmBDDRegistradas
                        oProcGenerales.LlenarComboDS(oFrm.cmbBasesDeDatos, ds.Tables("BDDCliente"), "BDD", "Cliente")
                        oFrm.StartPosition = FormStartPosition.CenterParent
                        oFrm.ShowDialog(Me)
                        If oFrm.ClickEnAceptar = True Then
                            If oFrm.cmbBasesDeDatos.Text = "" Then
                                'Regresar al form
                                DevolverExitoso = False
                            Else
                                BDDSeleccionada = oFrm.cmbBasesDeDatos.Text.Trim
                                DevolverExitoso = True
                            End If
                        End If
                    End If
                Else
                    ' An empty list means there is no existing database to reuse, so the name
                    ' already in the box stands.
                    BDDSeleccionada = BDDPropuesta.Trim
                    DevolverExitoso = True
                End If
                reader.Close()
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al leer las bases de datos registradas. " & ex.Message, MsgBoxStyle.Exclamation, "LECTURA DE BASE DE DATOS")
            DevolverExitoso = False
        End Try
        Me.Cursor = Cursors.Default
        MostrarBasesDeDatosDelCliente = DevolverExitoso
    End Function

    ''' <summary>
    ''' Looks up the customer number for a product serial. It returns 0 when no row comes back, when
    ''' Cliente is not numeric, or on an error, which is reported in a message box. The argument is
    ''' ByRef but is not modified.
    ''' </summary>
    Private Function ObtenerElNumeroDeCliente(ByRef NumeroDeProducto As String) As Integer
        Me.Cursor = Cursors.WaitCursor
        Dim Resultado As Integer = 0
        Try
            Dim reader As OleDbDataReader = Nothing
            Using cnn As New OleDbConnection(CC)
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_ConsultaInformacion"
                cmd.Parameters.AddWithValue("@Serie", NumeroDeProducto)
                cnn.Open()
                reader = cmd.ExecuteReader()
                If reader.HasRows = True Then
                    reader.Read()
                    If IsNumeric(reader("Cliente")) Then
                        Resultado = CInt(reader("Cliente"))
                    Else
                        Resultado = 0
                    End If
                End If
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de base de datos. [Err.001]", MsgBoxStyle.Exclamation, "BASE DE DATOS")
            Resultado = 0
        End Try
        Me.Cursor = Cursors.Default
        ObtenerElNumeroDeCliente = Resultado
    End Function

    ''' <summary>
    ''' Asks the licensing service, through oLicencias, for a product number for the given customer
    ''' and puts the trimmed result in tbNumeroDeProducto. An empty reply or an exception shows a
    ''' message and returns False; a Nothing reply throws on Trim and is handled the same way.
    ''' </summary>
    Private Function SolicitaNumeroDeProducto(Cliente As Integer) As Boolean
        Dim DevolverExitoso As Boolean = True
        Dim Producto As String = ""
        Try
            'Solicitar el numero de producto y regresarlo en producto
            Producto = oLicencias.SolicitaNumeroDeProducto("CONTROLG3S", "licencias.proveedor.example,35777", Cliente)
            If Producto.Trim.Length > 0 Then
                'Asignar el numero de producto al control
                tbNumeroDeProducto.Text = Producto.Trim
            Else
                MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.proveedor.example para asesoria tecnica.", _
                       vbInformation, "ERROR AL REGISTRAR CLIENTE")
                DevolverExitoso = False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.proveedor.example para asesoria tecnica.", _
                   vbInformation, "ERROR AL REGISTRAR CLIENTE")
            DevolverExitoso = False
        End Try
        SolicitaNumeroDeProducto = DevolverExitoso
    End Function

    ''' <summary>
    ''' Example: "5512345678" passes, while "55123a5678" (a letter) and "551234567" (nine digits)
    ''' fail.
    ''' </summary>
    Private Function TELCELValido(ByVal TelCel As String) As Boolean
        'Telefono valido
        Dim valid As Boolean = True
        Dim regexTelCelValido As String = "^[0-9]{10}$"
        '1) ^[0-9]{10}$
        '   begin reading the string at the beginning (the ^ symbol indicates the beginning), 
        '   search for exactly 10 numbers, 
        '   then expect the end of the string (the $ symbol indicates the end of the string).
        '2)   Expression  Meaning
        '     ^              Anchors the expression at the beginning of the string
        '     [0-9] or 
        '     \d             Any digit 0 through 9
        '     {10}           Exactly 10 of the preceding (0 through 9)
        '     $              Anchors the expression at the end of the string

        Dim regTelCel As New Regex(regexTelCelValido)
        If Not regTelCel.IsMatch(TelCel) Then
            valid = False
        End If
        Return valid
    End Function

    ''' <summary>
    ''' Asks the master catalog at server\instance,port whether a database name can be used. For
    ''' example, "srv01", "SQLEXPRESS" and "1433" give the data source "srv01\SQLEXPRESS,1433". It
    ''' returns 0 (free), 1 (reserved), 2 (already exists) or 3 (error). An empty reply or an
    ''' unrecognised Resultado leaves 0, so the name is treated as free.
    ''' </summary>
    Private Function ValidaElNombreDeBDDAUtilizar(BaseDeDatos As String) As Integer
        Dim ProcesoExitoso As Integer = 0
        Try
            Dim OracleReader As OleDbDataReader = Nothing
            Using cnn As New OleDbConnection("Provider=SqlOleDB;Data Source=" & tbServidor.Text.Trim & "\" & tbInstancia.Text.Trim & "," & tbPuerto.Text.Trim & "; Initial Catalog=master; User Id=sa; Password=<PASSWORD>")
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_ValidaExistenciaDeBDD"
                cmd.Parameters.AddWithValue("@NombreBDD", BaseDeDatos.Trim)
                cnn.Open()
                OracleReader = cmd.ExecuteReader()
                If OracleReader.HasRows Then
                    OracleReader.Read()
                    If OracleReader("Resultado") = "RSRV" Then
                        ProcesoExitoso = 1 'El nombre no puede utilizarse, fue reservado
                    ElseIf OracleReader("Resultado") = "NOK" Then
                        ProcesoExitoso = 2 'El nombre de BDD ya esta en uso
                    ElseIf OracleReader("Resultado") = "OK" Then
                        ProcesoExitoso = 0 'El nombre de BDD se puede utilizar
                    End If
                End If
                OracleReader.Close()
                cnn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de base de datos. [Err.002]", MsgBoxStyle.Exclamation, "BASE DE DATOS")
            ProcesoExitoso = 3
        End Try
        ValidaElNombreDeBDDAUtilizar = ProcesoExitoso
    End Function

    Private Function ValidarGrabarDatos() As Boolean
        Dim ProcesoExitoso As Boolean = True
        Dim Nom As String = ""
        Dim Raz As String = ""
        Dim Cel As String = ""
        Dim Tel As String = ""
        Dim cor As String = ""
        Dim ccor As String = ""

        Nom = tbNombre.Text.Trim
        Raz = tbRazonSocial.Text.Trim
        Cel = tbCelular.Text.Trim
        Tel = tbTelefonoFijo.Text.Trim
        cor = tbCorreoElectronico.Text.Trim
        ccor = tbConfirmarCorreo.Text.Trim

        ' Each check can only lower the flag, so the result stays True only when every check
        ' passes.
        If Nom.Trim = "" And Raz.Trim = "" Then
            ProcesoExitoso = False
        End If
        If Cel.Trim = "" And Tel.Trim = "" Then
            ProcesoExitoso = False
        End If
        If cor.Trim = "" And ccor.Trim = "" Then
            ProcesoExitoso = False
            pbIguales.BackgroundImage = pbCorreoDiferente.BackgroundImage
        End If
        If cor.Trim <> ccor.Trim Then
            ProcesoExitoso = False
            pbIguales.BackgroundImage = pbCorreoDiferente.BackgroundImage
        End If

        ' This runs after the checks above and sets the final image when the entries match. When
        ' they differ, the mismatch image set above remains.
        If cor.Trim = ccor.Trim Then
            If cor.Trim.Length > 0 And ccor.Trim.Length > 0 Then
                pbIguales.BackgroundImage = pbCorreoIgual.BackgroundImage
            Else
                pbIguales.BackgroundImage = pbCorreoDiferente.BackgroundImage
                ProcesoExitoso = False
            End If

        End If
        ValidarGrabarDatos = ProcesoExitoso
    End Function

    ''' <summary>
    ''' Applies the same requirements as ValidarGrabarDatos and is called whenever one of the
    ''' personal fields is left. It shows a message only when both email boxes are filled and
    ''' differ, so leaving any of those fields in that state shows the message again.
    ''' </summary>
    Private Function VerificarCamposLlenos() As Boolean
        Dim ProcesoExitoso As Boolean = True
        Dim Nom As String = ""
        Dim Raz As String = ""
        Dim Cel As String = ""
        Dim Tel As String = ""
        Dim cor As String = ""
        Dim ccor As String = ""

        If tbNombre.Text.Trim.Length > 0 Then
            Nom = tbNombre.Text.Trim
        End If
        If tbRazonSocial.Text.Trim.Length > 0 Then
            Raz = tbRazonSocial.Text.Trim
        End If
        If tbCelular.Text.Trim.Length > 0 Then
            Cel = tbCelular.Text.Trim
        End If
        If tbTelefonoFijo.Text.Trim.Length > 0 Then
            Tel = tbTelefonoFijo.Text.Trim
        End If
        If tbCorreoElectronico.Text.Trim.Length > 0 Then
            cor = tbCorreoElectronico.Text.Trim
        End If
        If tbConfirmarCorreo.Text.Trim.Length > 0 Then
            ccor = tbConfirmarCorreo.Text.Trim
        End If

        If Nom.Trim.Length = 0 And Raz.Trim.Length = 0 Then
            ProcesoExitoso = False
        End If
        If Cel.Trim.Length = 0 And Tel.Trim.Length = 0 Then
            ProcesoExitoso = False
        End If
        ' An empty email box in either position fails without a message; the mismatch message
        ' below appears only when both are filled.
        If cor.Trim.Length = 0 Or ccor.Trim.Length = 0 Then
            ProcesoExitoso = False
        Else
            If cor.Trim.Length > 0 And ccor.Trim.Length > 0 Then
                If cor.Trim <> ccor.Trim Then
                    MsgBox("Las direcciones de correo electronico no son iguales. Verifique.", vbExclamation, "ERROR DE CUENTAS DE CORREO")
                    ProcesoExitoso = False
                End If
            End If
        End If
        VerificarCamposLlenos = ProcesoExitoso
    End Function

    ''' <summary>
    ''' The button is hidden, disabled and removed from the tab order together, so it cannot be
    ''' reached by keyboard either.
    ''' </summary>
    Private Sub MostrarBotonLicenciaDefinitiva(Mostrar As Boolean)
        btnLicenciaDefinitiva.Enabled = Mostrar
        btnLicenciaDefinitiva.TabStop = Mostrar
        btnLicenciaDefinitiva.Visible = Mostrar
    End Sub

    ''' <summary>
    ''' Copies the host-supplied properties into the form and decides which tabs and buttons are
    ''' usable; call it after NDP, SRV, INS, PTO, BDD and LICDEF are set. A product number of
    ''' exactly 23 characters is treated as already issued: the personal-data tab is removed and the
    ''' view jumps to the permanent-licence tab. Any other non-empty length leaves the tabs as they
    ''' are. An empty NDP enables only the first tab and disables the flow buttons.
    ''' </summary>
    Public Sub MuestraLaInformacionRecopilada()
        tbNumeroDeProducto.Text = NDP.ToString.Trim
        tbLicenciaDefinitiva.Text = NDP.ToString.Trim
        lblCliente.Visible = False
        tbCliente.Visible = False
        If NDP.Trim.Length > 0 Then
            ' Removing the personal-data page shifts the indices, so TabPages(0) and TabPages(1)
            ' below refer to the remaining pages in their new order.
            If NDP.Trim.Length = 23 Then 'El numero de producto ya existe
                TabControl1.TabPages.Remove(tpDatosPersonales)
                TabControl1.TabPages(0).Enabled = False
                TabControl1.TabPages(1).Enabled = True
                TabControl1.SelectedTab = tpLicenciaDefinitiva
            End If
        Else
            TabControl1.TabPages(0).Enabled = True
            TabControl1.TabPages(1).Enabled = False
            TabControl1.TabPages(2).Enabled = False
            btnRegistrarDatos.Enabled = False
            btnSiguienteDP.Enabled = False
            btnSiguienteLDP.Enabled = False
            btnSiguienteLDP.Visible = False
            btnLicenciaDefinitiva.Enabled = False
            btnAceptar.Enabled = False
        End If
        If pLicenciaDefinitiva Then
            tbNumeroDeProducto.Enabled = False
            tbNumeroDeProducto.ReadOnly = True
            tbNumeroDeProducto.TabStop = False
            btnValidar.Enabled = False
        Else
            ' Validate is available only when a product number was supplied.
            btnValidar.Enabled = (Len(NDP.ToString.Trim) <> 0)
        End If

        'SERVIDOR
        tbServidor.Text = IIf(SRV > "", SRV.ToString.Trim, "")

        'INSTANCIA
        tbInstancia.Text = IIf(Len(INS.ToString.Trim) > 0, INS.ToString.Trim, "")

        'PUERTO
        tbPuerto.Text = IIf(PTO > "", PTO.ToString.Trim, "")

        'Mostrar la base de datos registrada
        tbBaseDeDatos.Text = IIf(Len(BDD.ToString.Trim) > 0, BDD.ToString.Trim, "")
        ' The database box is editable only when a product number exists and no database was
        ' supplied. Examples: NDP set and BDD "" gives True; NDP set and BDD "Tienda" gives False;
        ' an empty NDP gives False whatever BDD holds.
        tbBaseDeDatos.Enabled = IIf(Len(NDP.ToString.Trim) = 0, False, IIf(Len(BDD.ToString.Trim) = 0, True, False))

        ' Assigning tbBaseDeDatos.Text above can fire TextChanged and enable Accept for a name
        ' over five characters. Both branches here disable Accept, so it always starts disabled.
        If pLicenciaDefinitiva Then
            btnLicenciaDefinitiva.Enabled = True
            btnAceptar.Enabled = False
        Else
            btnLicenciaDefinitiva.Enabled = False
            btnAceptar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Takes the first two characters of HOMEDRIVE, so "C:" becomes "C:\", and returns through the
    ''' ByRef argument whatever GetInformations reports for that root. If HOMEDRIVE is unset, the
    ''' root becomes just "\".
    ''' </summary>
    Private Sub NumDeSerieDD(ByRef NoIdFD As Object)
        Dim Drive As Object = Nothing
        Dim nObj As New clsProcGenerales.clsWinWrapper

        'Obtener la letra de la unidad de inicio del usuario
        Drive = Mid$(Environ$("HOMEDRIVE"), 1, 2) & "\"

        'Obtener numero de serie del dispositivo
        NoIdFD = clsProcGenerales.clsWinWrapper.GetInformations(Drive)
    End Sub

    ''' <summary>
    ''' Clears the server boxes and disables the database step, then checks the product number with
    ''' one procedure. Only when that procedure's first row says "OK" does it fetch the server,
    ''' instance, port, the L set and the customer number with a second procedure. On success the
    ''' product box and Validate are locked and focus moves to the database box. There is no Try
    ''' block here, so a connection or procedure error propagates to the calling click handler.
    ''' </summary>
    Private Sub btnValidarClick()
        Dim DS As New DataSet
        Dim Mensaje As String = "" 'Contiene mensajes de resultados

        tbServidor.Text = ""
        tbInstancia.Text = ""
        tbPuerto.Text = ""
        tbServidorL.Text = ""
        tbInstanciaL.Text = ""
        tbPuertoL.Text = ""
        tbBaseDeDatos.Enabled = False
        btnLicenciaDefinitiva.Enabled = False
        btnAceptar.Enabled = False


        'VALIDARA EL NUMERO DE PRODUCTO CONTRA EL SERVIDOR
        Using cnn As New OleDb.OleDbConnection(CC)
            Dim dapadreS As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cnn
            cmd.CommandTimeout = 60
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "sp_ValidaNumeroDeProductoAVI7"
            cmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)
            dapadreS.SelectCommand = cmd
            ' Fill opens and closes the connection itself, so no explicit Open is needed.
            dapadreS.Fill(DS, "Validacion")
        End Using
        'VERIFICAR SI HAY DATOS
        If DS.Tables.Contains("Validacion") Then
            If DS.Tables("Validacion").Rows.Count > 0 Then
                If DS.Tables("Validacion").Rows(0)("Resultado").ToString.Trim = "OK" Then
                    'OBTENER EL SERVIDOR
                    DS = New DataSet
                    Using cnn As New OleDb.OleDbConnection(CC)
                        Dim dapadreS As New OleDb.OleDbDataAdapter
                        Dim cmd As New OleDb.OleDbCommand
                        cmd.Connection = cnn
                        cmd.CommandTimeout = 60
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.CommandText = "sp_ObtieneServidorInstanciaYPuertoAVI7"
                        cmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)
                        dapadreS.SelectCommand = cmd
                        dapadreS.Fill(DS, "SIP")
                    End Using
                    'VERIFICAR SI HAY DATOS
                    If DS.Tables.Contains("SIP") Then
                        If DS.Tables("SIP").Rows.Count > 0 Then
                            If DS.Tables("SIP").Rows(0)("Resultado").ToString.Trim = "OK" Then
                                'OBTENER Servidor e instancia
                                Mensaje = DS.Tables("SIP").Rows(0)("Mensaje").ToString.Trim
                                tbServidor.Text = DS.Tables("SIP").Rows(0)("Servidor").ToString.Trim
                                tbInstancia.Text = DS.Tables("SIP").Rows(0)("Instancia").ToString.Trim
                                tbPuerto.Text = DS.Tables("SIP").Rows(0)("Puerto").ToString.Trim
                                tbServidorL.Text = DS.Tables("SIP").Rows(0)("ServidorL").ToString.Trim
                                tbInstanciaL.Text = DS.Tables("SIP").Rows(0)("InstanciaL").ToString.Trim
                                tbPuertoL.Text = DS.Tables("SIP").Rows(0)("PuertoL").ToString.Trim
                                ' CInt on the trimmed text sets the customer used later for key
                                ' generation and for the list of existing databases.
                                Cliente = CInt(DS.Tables("SIP").Rows(0)("Cliente").ToString.Trim)
                                tbNumeroDeProducto.Enabled = False
                                btnValidar.Enabled = False
                                tbBaseDeDatos.Enabled = True
                                btnLicenciaDefinitiva.Enabled = False
                                btnAceptar.Enabled = False
                                Application.DoEvents()
                                tbBaseDeDatos.Select()
                                tbBaseDeDatos.Focus()
                            Else
                                MsgBox("Error en la validación del número de producto. " & Mensaje)
                                tbNumeroDeProducto.Focus()
                            End If
                        Else
                            MsgBox("Error en la validación del número de producto. " & Mensaje)
                        End If
                    Else
                        MsgBox("Error en la validación del número de producto. " & Mensaje)
                    End If
                Else
                    MsgBox("Error en la validación del número de producto. " & Mensaje)
                End If
            Else
                MsgBox("Error en la validación del número de producto. " & Mensaje)
            End If
        Else
            'Mostrar mensaje de error
            MsgBox("Error en la validación del número de producto. " & Mensaje)
        End If

    End Sub
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Final step of the setup. It requires a product number and a database name, and then proceeds
    ''' only when tbCliente holds a positive number; otherwise the attempt ends as failed. The name
    ''' is normalised to the prefix plus the text with any prefix removed, then checked against the
    ''' server. A free name is created, recorded and given an administrator; an existing name is
    ''' only recorded. A demonstration key follows, and full success saves the product number and
    ''' raises CerrarElControl.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As System.EventArgs) Handles btnAceptar.Click
        'Declarar variables
        Dim ProcesoExitoso As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'Validar Informacion
        If Len(tbNumeroDeProducto.Text.ToString.Trim) = 0 Then
            MsgBox("No cuenta con un NUMERO DE PRODUCTO desde SYRALOR." & vbCrLf & "Registrese y obtenga su numero de producto e introduzcalo en este formulario. Visite www.proveedor.example opcion [Clientes] o [Distribuidores] segun sea el caso.", _
                    vbYesNo + vbInformation, "NUMERO DE PRODUCTO")
            ProcesoExitoso = False
        ElseIf Len(tbBaseDeDatos.Text.ToString.Trim) = 0 Then
            MsgBox("No ha especificado el nombre de la base de datos." & vbCrLf & "Ingrese un nombre sin espacios ni caracteres especiales.", _
                    vbInformation, "NOMBRE DE BASE DE DATOS")
            ProcesoExitoso = False
            tbBaseDeDatos.Focus()
        Else
            ' tbCliente is filled in this class only by btnRegistrarDatosClick. AndAlso ensures
            ' CInt runs only on numeric text.
            If IsNumeric(tbCliente.Text.Trim) AndAlso CInt(tbCliente.Text.Trim) > 0 Then 'El cliente ya esta en el sistema
                'Valida si se puede crear la base de datos
                Dim ValidaBDDUsar As Integer = 0
                ' Typing the name with or without the prefix yields the same single-prefixed name,
                ' and that same expression is used for creation and recording below.
                ValidaBDDUsar = ValidaElNombreDeBDDAUtilizar("AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""))
                Select Case ValidaBDDUsar
                    Case 0 'Se puede utilizar el nombre de la base de datos
                        'CREAR LA BASE DE DATOS NUEVA
                        frmMensaje.lblMensaje.Text = "Creando base de datos." & vbNewLine & "Espere un momento..."
                        frmMensaje.TopMost = True
                        ' The wait form is shown non-modally and DoEvents lets it paint before the
                        ' blocking create call.
                        frmMensaje.Show()
                        Application.DoEvents()
                        'Crear la base de datos
                        ProcesoExitoso = CreaNuevaBaseDeDatos("AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""))
                        frmMensaje.Hide()
                        frmMensaje.Dispose()
                        If ProcesoExitoso Then
                            'Actualizar el archivo sip.baf
                            ProcesoExitoso = Actualiza_SIPBAF(tbNumeroDeProducto.Text.Trim, tbServidor.Text.Trim, tbInstancia.Text.Trim, CInt(tbPuerto.Text.Trim), _
                                             tbServidorL.Text.Trim, tbInstanciaL.Text.Trim, CInt(tbPuertoL.Text.Trim), _
                                             "AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""), _
                                             0, 1)
                            If ProcesoExitoso Then
                                'Crear usuario administrador
                                ProcesoExitoso = CreaUsuarioAdministrador(tbBaseDeDatos.Text.Trim)
                                If ProcesoExitoso Then
                                    Dim Mensaje As New frmMensajeAlUsuario
                                    Mensaje.tbUsuario.Text = Replace(tbBaseDeDatos.Text.Trim, "AVI7", "")
                                    Mensaje.tbUsuario.Enabled = False
                                    Mensaje.tbUsuario.ReadOnly = True
                                    Mensaje.StartPosition = FormStartPosition.CenterScreen
                                    Mensaje.ShowDialog(Me)
                                End If
                            End If
                        End If
                    Case 1 'El nombre de la base de datos ya esta reservado
                        MsgBox("No se permite utilizar ese nombre de base de datos. Seleccione uno diferente.", vbYesNo + MsgBoxStyle.Question _
                               + vbCritical, "NOMBRE DE BASE DE DATOS")
                        ProcesoExitoso = False
                    ' The database already exists, so only the record is updated; no database is
                    ' created and no administrator is added.
                    Case 2 'Existe una BDD con ese nombre en el sistema
                        'Actualizar el archivo sip.baf
                        ProcesoExitoso = Actualiza_SIPBAF(tbNumeroDeProducto.Text.Trim, tbServidor.Text.Trim, tbInstancia.Text.Trim, CInt(tbPuerto.Text.Trim), _
                                         tbServidorL.Text.Trim, tbInstanciaL.Text.Trim, CInt(tbPuertoL.Text.Trim), _
                        "AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""), 0, 1)
                    Case 3 'Ocurrio un error al validar la base de datos
                        ProcesoExitoso = False
                End Select
                ' Key generation runs for both code 0 and code 2, once recording has succeeded.
                If ProcesoExitoso Then
                    ProcesoExitoso = GeneraArchivoLlaveDeDemostracion(tbNumeroDeProducto.Text.Trim)
                End If
            End If
        End If

        If ProcesoExitoso Then
            ' SaveSetting stores the product number in the per-user VB settings store under the
            ' application, section and key names given here.
            SaveSetting("AVI7", "CNFG", "NPRO", tbNumeroDeProducto.Text.Trim)
            pServidor = tbServidor.Text.Trim
            pBaseDeDatos = tbBaseDeDatos.Text.Trim
            pLicenciaOK = "OK"
            tbBaseDeDatos.Enabled = False
            btnAceptar.Enabled = False
            pCodigoDeFinalizacion = 0
            MsgBox("El sistema AVI debe reiniciarse. Ingrese nuevamente al sistema", vbInformation, _
                        "PROCESO TERMINADO CORRECTAMENTE")
            ' Raised last, after the licence fields and completion code are set, so a handler that
            ' closes the control sees the final values.
            RaiseEvent CerrarElControl()
        Else
            pLicenciaOK = "NOK"
            pCodigoDeFinalizacion = 9999
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Permanent-licence request. It needs a product number, a server already filled by validation
    ''' and a database name. If the product lookup shows a payment receipt, it proceeds directly;
    ''' otherwise it offers the payment form, whose tbProcesoOK text becomes the result. On success
    ''' it downloads the key into avicnfg.cfg and sets the licence fields. Unlike Aceptar, it does
    ''' not raise CerrarElControl or change the completion code.
    ''' </summary>
    Private Sub btnLicenciaDefinitiva_Click(sender As Object, e As System.EventArgs) Handles btnLicenciaDefinitiva.Click
        'Declarar variables
        Dim ProcesoExitoso As Boolean = False

        'Validar Informacion
        If Len(tbNumeroDeProducto.Text.ToString.Trim) = 0 Then
            MsgBox("No cuenta con un NUMERO DE PRODUCTO desde SYRALOR." & vbCrLf & "Registrese y obtenga su numero de producto e introduscalo en este formulario. Visite www.proveedor.example opcion [Clientes] o [Distribuidores] segun sea el caso.", _
                   vbYesNo + vbInformation, "NUMERO DE PRODUCTO")
            ProcesoExitoso = False
        ElseIf Len(tbServidor.Text.ToString.Trim) > 0 Then
            'Mostrar el siguiente panel
            If Len(tbBaseDeDatos.Text.ToString.Trim) = 0 Then
                MsgBox("No ha especificado el nombre de la base de datos." & vbCrLf & "Ingrese un nombre sin espacios ni caracteres especiales.", _
                        vbInformation, "NOMBRE DE BASE DE DATOS")
                tbBaseDeDatos.Focus()

                ProcesoExitoso = False
            Else
                'Mandar a consultar el servidor
                Me.Cursor = Cursors.WaitCursor
                Try
                    Dim reader As OleDbDataReader = Nothing
                    Using cnn As New OleDbConnection(CC)
                        Dim cmd As New OleDbCommand
                        cmd.Connection = cnn
                        cmd.CommandTimeout = 60
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.CommandText = "sp_ConsultaInformacionAVI7"
                        cmd.Parameters.AddWithValue("@Serie", tbNumeroDeProducto.Text.Trim)
                        cnn.Open()
                        reader = cmd.ExecuteReader()
                        If reader.HasRows = True Then
                            reader.Read()
                            ' The column name contains spaces; any non-empty text counts as a
                            ' recorded payment.
                            If reader("Comprobante de pago").ToString.Trim > "" Then
                                MsgBox("Su liciencia permantente ha sido aprobada. Se procedera a realizar la descarga. Y se le pedira reinicie el sistema AVI5.net nuevamente. GRACIAS.")
                                ProcesoExitoso = True
                            Else 'NO HAY REGISTRO DE PAGO, REALIZAR EL REGISTRO
                                Dim Confirmar As Integer = MsgBox("Se requiere enviar una copia del recibo de pago. Desea hacerlo ahora?", _
                                                                  vbQuestion + MsgBoxStyle.OkCancel + vbCritical, "RECIBO DE PAGO.")
                                If Confirmar = vbOK Then
                                    Dim fRecDePago As New frmDatosDelPago
                                    fRecDePago.tbNumeroDeProducto.Text = tbNumeroDeProducto.Text.Trim
                                    ' The dialog reports through this box, which starts at 0.
                                    ' Converting its text back to Boolean treats "0" as False and
                                    ' other numbers or "True" as True; other text throws and the
                                    ' outer Catch records a failure.
                                    fRecDePago.tbProcesoOK.Text = 0
                                    fRecDePago.ShowDialog(Me)
                                    ProcesoExitoso = fRecDePago.tbProcesoOK.Text
                                    fRecDePago.Dispose()
                                    If ProcesoExitoso Then
                                        MsgBox("El proceso de adquisicion de licencia definitiva ha sido enviado. Espere unos minutos e intente ingresar." & vbCrLf & _
                                               "Cuando el proceso haya sido validado el sistema le permitira ingresar de la manera acostumbrada.", vbExclamation, "LICENCIA DEFINITIVA")
                                    End If
                                Else
                                    ProcesoExitoso = False
                                End If
                            End If
                        Else
                            MsgBox("No se encontro la informacion del numero de serie proporcionado. Comuniquese a SYRALOR.", vbCritical, "NUMERO DE PRODUCTO NO REGISTRADO")
                            ProcesoExitoso = False
                        End If
                        ' Closing is wrapped separately so that an error here cannot override the
                        ' result already decided.
                        Try
                            reader.Close
                            cnn.Close
                        Catch ex As Exception

                        End Try
                    End Using
                Catch ex As Exception
                    MsgBox("Ha ocurrido un error en el proceso de registro de licencia definitiva.", vbExclamation, "LICENCIA DEFINITIVA")
                    ProcesoExitoso = False
                End Try
                Me.Cursor = Cursors.Default
                If ProcesoExitoso Then
                    'DESCARGAR EL ARCHIVO LLAVE
                    Me.Cursor = Cursors.WaitCursor
                    ' This is the same download as in DescargarArchivoLlave, but here file and
                    ' download errors only show messages and do not change ProcesoExitoso, so the
                    ' success fields below are still set.
                    Try
                        Dim ds As New DataSet
                        Dim reader As OleDbDataReader = Nothing
                        Using cnn As New OleDbConnection(CC)
                            Dim cmd As New OleDbCommand
                            cmd.Connection = cnn
                            cmd.CommandTimeout = 60
                            cmd.CommandType = CommandType.StoredProcedure
                            cmd.CommandText = "sp_DescargaArchivoLlaveAVI7"
                            cmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)
                            cnn.Open()
                            reader = cmd.ExecuteReader()
                            If reader.HasRows Then
                                reader.Read()
                                If reader("Resultado") = "OK" Then
                                    Try
                                        'Crear el archivo de configuracion
                                        Dim LlaveDescargada() As Byte = CType(reader("Llave"), Byte())

                                        Dim Archivo As New FileStream(Application.StartupPath & "\avicnfg.cfg", FileMode.Create)
                                        Archivo.Write(LlaveDescargada, 0, Convert.ToInt32(LlaveDescargada.Length))
                                        ' Cerrar archivo
                                        Archivo.Close()
                                        'Verificar que el archivo haya sido creado
                                        If File.Exists(Application.StartupPath & "\avicnfg.cfg") = False Then
                                            MsgBox("No se genero el archivo (avicnfg.cfg).", vbCritical, "CREAR ARCHIVO .CFG")
                                        End If
                                    Catch ex As Exception
                                        MsgBox("Error al generar el archivo (avicnfg.cfg).", vbCritical, "CREAR ARCHIVO .CFG")
                                    End Try
                                Else
                                    MsgBox("Ha ocurrido un error al obtener el archivo llave.", vbExclamation, "ERROR EN ARCHIVO LLAVE")
                                End If
                            End If
                            reader.Close()
                            cnn.Close()
                        End Using
                    Catch ex As Exception
                        MsgBox("Ha ocurrido un error al obtener el archivo llave.", vbExclamation, "ERROR EN ARCHIVO LLAVE")
                    End Try
                    Me.Cursor = Cursors.Default
                End If
            End If
        Else
            MsgBox("No se ha obtenido el nombre del servidor desde SYRALOR." & vbCrLf & "Vuelva a intentarlo en unos momentos. O visite www.proveedor.example y reporte el fallo.", _
                   vbYesNo + vbInformation, "NUMERO DE PRODUCTO NO OBTENIDO")
        End If
        If ProcesoExitoso Then
            pServidor = tbServidor.Text.Trim
            pBaseDeDatos = tbBaseDeDatos.Text.Trim
            pLicenciaOK = "OK"
            btnAceptar.Enabled = False
            MsgBox("El sistema AVI debe reiniciarse. Ingrese nuevamente al sistema", vbInformation, _
                   "PROCESO TERMINADO CORRECTAMENTE")
        End If
    End Sub

    ''' <summary>
    ''' For a customer whose data was already registered, offers that customer's existing databases
    ''' and locks the box on the chosen name. It then always moves to the second tab, even when the
    ''' choice was cancelled. The lookup uses the Cliente field set by validation, not tbCliente.
    ''' </summary>
    Private Sub btnSiguienteDP_Click(sender As Object, e As System.EventArgs) Handles btnSiguienteDP.Click
        If ClienteYR Then
            Dim BDDSeleccionada As String = ""
            If MostrarBasesDeDatosDelCliente(Cliente, tbBaseDeDatos.Text.Trim, BDDSeleccionada) Then
                tbBaseDeDatos.Text = BDDSeleccionada
                tbBaseDeDatos.Enabled = False
            Else
                MsgBox("El nombre seleccionado para la base de datos ya esta en uso. Seleccione uno diferente.", vbYesNo + MsgBoxStyle.Question _
                               + vbCritical, "NOMBRE DE BASE DE DATOS")
            End If
        End If
        TabControl1.TabPages.Item(0).Enabled = False
        TabControl1.TabPages.Item(1).Enabled = True
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Rejects equal phone numbers (two empty boxes count as equal) and mismatched emails, then
    ''' registers. For codes 1 and 2 it requests a product number for the returned customer and, if
    ''' one arrives, validates it at once so the server boxes fill. Register is then swapped for
    ''' Next whether or not that request succeeded. Code 0 leaves the form unchanged.
    ''' </summary>
    Private Sub btnRegistrarDatos_Click(sender As System.Object, e As System.EventArgs) Handles btnRegistrarDatos.Click
        Dim ResultadoRegistro As Integer = 1
        Dim ClienteRecibido As Integer = 0
        If tbCelular.Text.Trim = tbTelefonoFijo.Text.Trim Then
            MsgBox("Los números telefonicos no pueden ser iguales. Verifique.", vbExclamation, _
                   "CONTACTO TELEFONICO")
            tbCelular.Select()
            tbCelular.Focus()
        ElseIf tbCorreoElectronico.Text.Trim <> tbConfirmarCorreo.Text.Trim Then
            MsgBox("No coinciden las direcciones de correo electronico especificadas. Verifique.", vbExclamation, _
                   "DIRECCION DE CORREO NO COINCIDE")
            tbCorreoElectronico.Select()
            tbCorreoElectronico.Focus()
        Else
            'Pasar el proceso de insercion a este evento
            ResultadoRegistro = btnRegistrarDatosClick()
            ' Reads the number that btnRegistrarDatosClick wrote into the box; it stays 0 when the
            ' text is not numeric.
            If IsNumeric(tbCliente.Text) Then
                ClienteRecibido = CInt(tbCliente.Text)
            End If
            If ResultadoRegistro = 1 Or ResultadoRegistro = 2 Then
                ' The Boolean result is stored in the Integer, so True becomes -1 and False
                ' becomes 0; the If below treats any non-zero value as True.
                ResultadoRegistro = SolicitaNumeroDeProducto(ClienteRecibido)
                If ResultadoRegistro Then
                    btnValidarClick()
                End If
                btnRegistrarDatos.Visible = False
                btnRegistrarDatos.Enabled = False
                btnSiguienteDP.Visible = True
                btnSiguienteDP.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnValidar_Click(sender As Object, e As EventArgs) Handles btnValidar.Click
        btnValidarClick()
    End Sub

    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As System.EventArgs) Handles tbRazonSocial.GotFocus, tbNombre.GotFocus, tbCelular.GotFocus, _
                                                                            tbTelefonoFijo.GotFocus, tbCorreoElectronico.GotFocus, tbConfirmarCorreo.GotFocus, _
                                                                            tbBaseDeDatos.GotFocus, tbNumeroDeProducto.GotFocus
        Try
            ' The calls on sender are late-bound; the empty Catch ignores a sender without
            ' BackColor or SelectAll.
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CamposNumericos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbTelefonoFijo.KeyPress, tbCelular.KeyPress
        ' The key is compared by the code of its upper-cased character. Escape (27) and Enter (13)
        ' always pass; any other key is dropped unless SoloTelefonos returns the same code.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        If KeyAscii <> Keys.Escape AndAlso KeyAscii <> Keys.Enter Then
            If KeyAscii <> oProcGenerales.SoloTelefonos(KeyAscii, False) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbBaseDeDatos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbBaseDeDatos.KeyPress
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        ' A key is accepted only when SoloLetrasYNumeros returns its code unchanged. The
        ' upper-casing is used only for the check, so accepted lowercase letters are still typed
        ' in lowercase.
        If KeyAscii = oProcGenerales.SoloLetrasYNumeros(KeyAscii, False, False, True, False) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub CamposAlfanumericos_Leave(sender As Object, e As System.EventArgs) Handles tbRazonSocial.Leave, tbNombre.Leave, tbCelular.Leave, tbTelefonoFijo.Leave, _
                                                                            tbCorreoElectronico.Leave, tbConfirmarCorreo.Leave
        ' Next is disabled in both branches, so only btnRegistrarDatos_Click turns it on.
        If VerificarCamposLlenos() Then
            btnRegistrarDatos.Enabled = True
            btnSiguienteDP.Enabled = False
        Else
            btnRegistrarDatos.Enabled = False
            btnSiguienteDP.Enabled = False
        End If
    End Sub

    Private Sub ucConfiguraAcceso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives the name box the initial focus only when it is enabled, for example when
        ' MuestraLaInformacionRecopilada has not disabled its tab.
        If tbNombre.Enabled Then
            tbNombre.Select()
            tbNombre.Focus()
        End If

    End Sub

    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As System.EventArgs) Handles tbRazonSocial.LostFocus, tbNombre.LostFocus, tbCelular.LostFocus, _
                                                                            tbTelefonoFijo.LostFocus, tbCorreoElectronico.LostFocus, tbConfirmarCorreo.LostFocus, _
                                                                            tbBaseDeDatos.LostFocus, tbNumeroDeProducto.LostFocus
        Try
            ' Restores the background that GotFocus set to yellow, using the same late-bound
            ' pattern.
            sender.backcolor = System.Drawing.SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbBaseDeDatos_TextChanged(sender As Object, e As System.EventArgs) Handles tbBaseDeDatos.TextChanged
        ' Accept is enabled only for names of six or more trimmed characters: "Tienda" (6) enables
        ' it and "Caja" (4) does not.
        If Len(tbBaseDeDatos.Text.Trim) > 5 Then
            btnAceptar.Enabled = True
        Else
            btnAceptar.Enabled = False
        End If
    End Sub

    Private Sub DatosPersonales_TextChanged(sender As Object, e As System.EventArgs) Handles tbNombre.TextChanged, tbRazonSocial.TextChanged, _
                                                                            tbCelular.TextChanged, tbTelefonoFijo.TextChanged, tbCorreoElectronico.TextChanged, _
                                                                            tbConfirmarCorreo.TextChanged
        ' Runs on every keystroke in the personal fields, so Register's colour and state follow
        ' ValidarGrabarDatos as the user types. The Leave handler also sets Enabled, and whichever
        ' runs last decides.
        If ValidarGrabarDatos() Then
            btnRegistrarDatos.BackgroundImage = pbDktGreen.BackgroundImage
            btnRegistrarDatos.Enabled = True
        Else
            btnRegistrarDatos.BackgroundImage = pbDktRed.BackgroundImage
            btnRegistrarDatos.Enabled = False
        End If
    End Sub

    Private Sub ValidarNumerosTelefonicos_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbCelular.Validating, tbTelefonoFijo.Validating
        ' Empty input passes, so either phone may be left blank. A ten-character value must also
        ' be all digits: "551234567" fails the length test and "55 1234 56" fails the digit test.
        ' Cancel keeps focus in the box.
        If sender.text.trim > "" Then
            If sender.text.ToString.Trim.Length = 10 Then
                If Not TELCELValido(sender.text.trim) Then
                    e.Cancel = True
                    MsgBox("El formato del TELEFONO/CELULAR no es valido. Verifique")
                End If
            Else
                e.Cancel = True
                MsgBox("El número telefonico debe ser de 10 digitos. Verifique")
            End If
        End If
    End Sub

    Private Sub ValidarCorreoElectronico_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbCorreoElectronico.Validating, _
                                                                            tbConfirmarCorreo.Validating
        ' Empty emails pass here; ValidarGrabarDatos and VerificarCamposLlenos handle the empty
        ' case.
        If sender.text.trim > "" Then
            If Not CorreoValido(sender.text.trim) Then
                e.Cancel = True
                MsgBox("El formato del CORREO ELECTRONICO no es valido. Verifique")
            End If
        End If
    End Sub
#End Region

End Class
