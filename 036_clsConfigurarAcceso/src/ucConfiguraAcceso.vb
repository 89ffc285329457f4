Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The host fills the public properties, calls MuestraLaInformacionRecopilada and listens for
''' CerrarElControl. The user starts on the personal-data tab, where they register and obtain and
''' validate a product number. From there they go to the trial tab, where they name the database and
''' press Aceptar. With an existing 23-character number the panel opens on the definitive-licence
''' tab instead. Calls to the vendor open a fresh OLE DB connection each time, while database checks
''' and creation connect straight to the customer's assigned server.
''' </summary>
Public Class ucConfiguraAcceso

    ''' <summary>
    ''' Raised in this class only at the end of a successful btnAceptar_Click, after pLicenciaOK and
    ''' pCodigoDeFinalizacion are set, so a handler can read LICOK and CodigoDeFinalizacion at that
    ''' moment.
    ''' </summary>
    Public Event CerrarElControl()
    'CLIENTE
    Private Cliente As Integer = 0
    ''' <summary>
    ''' True only after the registration procedure answered "REG" (contact data already known),
    ''' which makes btnSiguienteDP_Click offer the customer's existing databases. Every registration
    ''' attempt resets it first, and an exception resets it again. The Cliente field above is set by
    ''' btnValidarClick from the server's answer and later goes into the trial key.
    ''' </summary>
    Private ClienteYR As Boolean = False
    'DECLARACIONES DEL NOMBRE Y LA RUTA DEL REGISTRO
    Private ArrBDD() As Integer

    Private KeyPath As String = "Software\BELTAVEL"
    Private ValorNDP As String = "NDP" 'NO DE PRODUCTO
    Private ValorSVR As String = "SVR" 'SERVIDOR
    Private ValorINS As String = "INS" 'INSTANCIA
    Private ValorPTO As String = "PTO" 'PUERTO
    Private ValorBDD As String = "BDD" 'BASE DE DATOS
    Private ValorTDA As String = "TDA" 'TIPO DE APLICACION
    Private ValorFL As String = "FL"   'LICENCIA

    ''' <summary>
    ''' These helpers are created with the control and reused for every call. oProcGenerales
    ''' supplies the keystroke filters and the combo-filling routine, oMantClientes performs the
    ''' customer registration, and oLicencias issues product numbers.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantClientes As New clsAVI7N.clsMantClientes
    Private oLicencias As New clsAVI7N.clsNumerosDeLicencia

    'VARIABLES RECIBIDAS
    Public pNDP As String = ""  'NUMERO DE PRODUCTO
    Public pSRV As String = ""  'SERVIDOR
    Public pINS As String = ""  'INSTANCIA
    Public pPTO As String = ""  'PUERTO 
    Public pBDD As String = ""  'NOMBRE DE LA BASE DE DATOS
    Public pTDA As String = ""  'TIPO DE APLICACION
    Public pFL As String = ""   'TIPO DE LICENCIA
    ''' <summary>
    ''' pServidor and pBaseDeDatos are written only after a successful Aceptar or definitive-licence
    ''' run. They take tbServidor and the database box text as it stands, which is not forced to
    ''' carry the AVI7 prefix.
    ''' </summary>
    Public pServidor As String = ""
    Public pBaseDeDatos As String = ""
    ''' <summary>
    ''' Holds "OK" or "NOK". It starts as "NOK" and becomes "OK" only when btnAceptar_Click or
    ''' btnLicenciaDefinitiva_Click succeed.
    ''' </summary>
    Public pLicenciaOK As String = "NOK"

    ''' <summary>
    ''' When True the panel works in definitive-licence mode: MuestraLaInformacionRecopilada locks
    ''' the product number and enables btnLicenciaDefinitiva. Set it through LICDEF so the button
    ''' visibility follows.
    ''' </summary>
    Public pLicenciaDefinitiva As Boolean = False

    ''' <summary>
    ''' 0 after a successful Aceptar and 9999 after a failed one; no other handler changes it.
    ''' </summary>
    Public pCodigoDeFinalizacion As Integer = 0

    ''' <summary>
    ''' NDP through FL are plain wrappers over the p-fields. The host sets them, then
    ''' MuestraLaInformacionRecopilada reads them back to fill the text boxes. Changing them
    ''' afterwards does not touch the screen until that method runs again.
    ''' </summary>
    Public Property NDP() As String
        Get
            NDP = pNDP
        End Get
        Set(ByVal Value As String)
            pNDP = Value
        End Set
    End Property

    Public Property SRV() As String
        Get
            SRV = pSRV
        End Get
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property

    Public Property INS() As String
        Get
            INS = pINS
        End Get
        Set(ByVal Value As String)
            pINS = Value
        End Set
    End Property

    Public Property PTO() As String
        Get
            PTO = pPTO
        End Get
        Set(ByVal Value As String)
            pPTO = Value
        End Set
    End Property

    Public Property BDD() As String
        Get
            BDD = pBDD
        End Get
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public Property TDA() As String
        Get
            TDA = pTDA
        End Get
        Set(ByVal Value As String)
            pTDA = Value
        End Set
    End Property

    Public Property FL() As String
        Get
            FL = pFL
        End Get
        Set(ByVal Value As String)
            pFL = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes pLicenciaOK so the host can read the outcome; writing it changes no control.
    ''' </summary>
    Public Property LICOK() As String
        Get
            LICOK = pLicenciaOK
        End Get
        Set(ByVal Value As String)
            pLicenciaOK = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed String but backed by a Boolean. Reading gives "True" or "False". Writing goes through
    ''' CBool, so "True", "False" or numeric text such as "0" or "1" work, and any other text raises
    ''' a conversion error before the button is touched.
    ''' </summary>
    Public Property LICDEF() As String
        Get
            LICDEF = pLicenciaDefinitiva
        End Get
        Set(ByVal Value As String)
            pLicenciaDefinitiva = CBool(Value)
            ' Shows, enables and adds the definitive-licence button to the tab order in one step,
            ' or hides it, so the button follows the flag at the moment it is set.
            MostrarBotonLicenciaDefinitiva(pLicenciaDefinitiva)
        End Set
    End Property

    Public Property CodigoDeFinalizacion() As Integer
        Get
            CodigoDeFinalizacion = pCodigoDeFinalizacion
        End Get
        Set(ByVal Value As Integer)
            pCodigoDeFinalizacion = Value
        End Set
    End Property

    ''' <summary>
    ''' Final step of the trial path. It first checks that a product number and a database name
    ''' exist, then checks the name on the customer's server. A free name leads to creating the
    ''' database, recording the connection data at the vendor and creating the administrator user;
    ''' an existing database only gets its data recorded. A trial key file is written last. Any
    ''' failure leaves pLicenciaOK "NOK" and the code 9999, and the control stays open.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim lOK As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the long blocking calls below, which all run
        ' on the UI thread.
        Application.DoEvents()

        If Len(tbNumeroDeProducto.Text.ToString.Trim) = 0 Then
            ' The Yes/No buttons are only displayed and the answer is never read. The handler then
            ' falls through to the closing block with lOK False.
            MsgBox("No cuenta con un NUMERO DE PRODUCTO desde SYRALOR." & vbCrLf & _
                    "Registrese y obtenga su numero de producto e introduzcalo en este formulario. Visite www.soporte-avi.example opcion [Clientes] o [Distribuidores] segun sea el caso.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "NUMERO DE PRODUCTO")

            lOK = False
        ElseIf Len(tbBaseDeDatos.Text.ToString.Trim) = 0 Then
            MsgBox("No ha especificado el nombre de la base de datos." & vbCrLf & _
                    "Ingrese un nombre sin espacios ni caracteres especiales.", MsgBoxStyle.Information, "NOMBRE DE BASE DE DATOS")
            lOK = False
            ' Focus goes back to the empty name box. tbBaseDeDatos_TextChanged disables Aceptar
            ' again until more than five characters are typed.
            tbBaseDeDatos.Focus()
        ElseIf IsNumeric(tbCliente.Text.Trim) AndAlso CInt(tbCliente.Text.Trim) > 0 Then
            '1.- NO, EL NOMBRE DE BASE DE DATOS SELECCIONADO YA SE ENCUENTRA UTILIZADO
            '2.- SI, EL NOMBRE DE BASE DE DATOS ES VALIDO.
            '2.- CREAMOS LA NUEVA BASE DE DATOS
            Dim lBDDValidada As Integer = 0
            ' The name is normalised to carry exactly one leading AVI7: every AVI7 is removed and
            ' one prefix is added. Both FARMACIASX and AVI7FARMACIASX become AVI7FARMACIASX.
            ' Replace compares case-sensitively, which works because the box forces upper case.
            ' This branch runs only when tbCliente holds a positive number; otherwise none of the
            ' database work runs and the handler ends with code 9999 and no message.
            lBDDValidada = ValidaElNombreDeBDDAUtilizar("AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""))
            ' 0 means the name is free and must be created, 1 the name is reserved, 2 the database
            ' already exists, and 3 the check itself failed and has already shown its message.
            Select Case lBDDValidada
                Case 0
                    frmMensaje.lblMensaje.Text = "Creando base de datos." & vbCrLf & "Espere un momento..."
                    frmMensaje.TopMost = True
                    ' The please-wait form is shown modelessly and kept on top, and DoEvents
                    ' paints it before CreaNuevaBaseDeDatos blocks the UI thread.
                    frmMensaje.Show()
                    Application.DoEvents()

                    lOK = CreaNuevaBaseDeDatos("AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""))

                    frmMensaje.Hide()
                    ' Disposing the default frmMensaje instance means the next reference to
                    ' frmMensaje builds a new form, so later uses still work.
                    frmMensaje.Dispose()

                    If lOK Then
                        ' Sends the assigned server, instance and port, the same three from the
                        ' hidden L boxes, and the prefixed database name to the vendor, with TDA 0
                        ' and FL 1. Both port boxes feed Integer parameters, so they must hold
                        ' whole numbers here; btnValidarClick fills them from the server's answer.
                        lOK = Actualiza_SIPBAF(tbNumeroDeProducto.Text.Trim, tbServidor.Text.Trim, tbInstancia.Text.Trim, tbPuerto.Text.Trim, tbServidorL.Text.Trim, tbInstanciaL.Text.Trim, tbPuertoL.Text.Trim, "AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""), 0, 1)
                        If lOK Then
                            'CREAMOS EL USUARIO ADMINISTRADOR EN LA BDD RECIEN CREADA
                            lOK = CreaUsuarioAdministrador(tbBaseDeDatos.Text.Trim)
                            If lOK Then
                                Dim oDatosUsuario As New frmMensajeAlUsuario()
                                ' The user name shown to the customer is the database name without
                                ' AVI7, the same text CreaUsuarioAdministrador sent as @Perfil.
                                ' For example, AVI7FARMACIASX shows the user FARMACIASX.
                                oDatosUsuario.tbUsuario.Text = Replace(tbBaseDeDatos.Text.Trim, "AVI7", "")
                                oDatosUsuario.tbUsuario.Enabled = False
                                oDatosUsuario.tbUsuario.ReadOnly = True
                                oDatosUsuario.StartPosition = FormStartPosition.CenterScreen
                                ' The dialog is modal and owned by this control, so key generation
                                ' waits until the customer closes it.
                                oDatosUsuario.ShowDialog(Me)
                            End If
                        End If
                    End If
                Case 1
                    ' Only the message appears; the buttons are not evaluated, so the user must
                    ' change the name and press Aceptar again.
                    MsgBox("No se permite utilizar ese nombre de base de datos. Seleccione uno diferente.", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "NOMBRE DE BASE DE DATOS")
                    lOK = False
                Case 2
                    'LA BASE DE DATOS YA HA SIDO CREADA, SOLO RESPALDAMOS LOS DATOS EN SIP.BAF
                    lOK = Actualiza_SIPBAF(tbNumeroDeProducto.Text.Trim, tbServidor.Text.Trim, tbInstancia.Text.Trim, tbPuerto.Text.Trim, tbServidorL.Text.Trim, tbInstanciaL.Text.Trim, tbPuertoL.Text.Trim, "AVI7" & Replace(tbBaseDeDatos.Text.Trim, "AVI7", ""), 0, 1)
                ' No message is needed here because ValidaElNombreDeBDDAUtilizar already showed
                ' one.
                Case 3
                    lOK = False
            End Select
            If lOK Then
                ' Runs for cases 0 and 2 only after their database steps succeeded. It registers
                ' the disk serial at the vendor and writes the trial key file.
                lOK = GeneraArchivoLlaveDeDemostracion(tbNumeroDeProducto.Text.Trim)
            End If
        End If
        If lOK Then
            ' SaveSetting stores the product number in the current user's VB and VBA Program
            ' Settings registry area, under AVI7\CNFG with the value name NPRO.
            SaveSetting("AVI7", "CNFG", "NPRO", tbNumeroDeProducto.Text.Trim)
            pServidor = tbServidor.Text.Trim
            pBaseDeDatos = tbBaseDeDatos.Text.Trim
            pLicenciaOK = "OK"
            tbBaseDeDatos.Enabled = False
            ' Disabling the name box and Aceptar blocks a second creation attempt while the
            ' message is open and before the host removes the control.
            btnAceptar.Enabled = False
            pCodigoDeFinalizacion = 0
            MsgBox("El sistema AVI debe reiniciarse. Ingrese nuevamente al sistema", MsgBoxStyle.Information, "PROCESO TERMINADO CORRECTAMENTE")

            'SE CIERRA EL CONTROL
            RaiseEvent CerrarElControl()
        Else
            ' On failure the inputs stay as they are, so the user can correct them and press
            ' Aceptar again.
            pLicenciaOK = "NOK"
            pCodigoDeFinalizacion = 9999
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Requests or completes a definitive licence. It needs a product number and a server name,
    ''' then asks the vendor whether proof of payment is on file; if none is, it offers
    ''' frmDatosDelPago. When either route ends in success it downloads avicnfg.cfg into the
    ''' application folder. Success records the same registry value and p-fields as Aceptar, but it
    ''' does not raise CerrarElControl or set the completion code.
    ''' </summary>
    Private Sub btnLicenciaDefinitiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicenciaDefinitiva.Click
        Dim lOK As Boolean = False

        If Len(tbNumeroDeProducto.Text.ToString.Trim) = 0 Then
            MsgBox("No cuenta con un NUMERO DE PRODUCTO desde SYRALOR." & vbCrLf & _
                    "Registrese y obtenga su numero de producto e introduscalo en este formulario. Visite www.soporte-avi.example opcion [Clientes] o [Distribuidores] segun sea el caso.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "NUMERO DE PRODUCTO")
            lOK = False

        ElseIf Len(tbServidor.Text.ToString.Trim) > 0 Then
            ' tbServidor is filled only by btnValidarClick or from SRV in
            ' MuestraLaInformacionRecopilada. If it is empty, the server data was never obtained
            ' and the handler goes to the final Else message.
            If Len(tbBaseDeDatos.Text.ToString.Trim) = 0 Then
                MsgBox("No ha especificado el nombre de la base de datos." & vbCrLf & _
                       "Ingrese un nombre sin espacios ni caracteres especiales.", MsgBoxStyle.Information, "NOMBRE DE BASE DE DATOS")
                tbBaseDeDatos.Focus()
                lOK = False
            Else
                Me.Cursor = Cursors.WaitCursor
                '1.- PRIMERO TOMAMOS EL NUMERO DE DE SERIE DEL DISCO DURO DEL DISCO DE LA PC DESDE EL QUE CORRE LA APLICACION
                '2.- LE AGREGAMOS AL NUMERO DE SERIE DE DD UNA FECHA PARA SABER CUANDO SE REALIZO EL LICENCIAMIENTO
                '3.- ENCRIPTAMOS LA TIRA DE TEXTO QUE SE OBTUVO DE UNIR AMBOS VALORES
                '4.- ACTUALIZAMOS EN SYRALOR SQL EN LA TABLA DE AVI7
                Try
                    Dim oDS As New DataSet
                    Dim oDR As OleDb.OleDbDataReader
                    Dim oEncDec As New clsProcGenerales.clsEncDec
                    Dim oSyraLor As New clsProcGenerales.clsSyraLor
                    Dim CC As String = oSyraLor.GetCCG3S()
                    Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
                    Dim CnBELTAVEL As String = ""

                    ' The vendor connection string comes from passing the clsSyraLor value
                    ' through DCMP, then calling DFZ on it with PSW. The connection uses whatever
                    ' CnBELTAVEL holds after DFZ. Every vendor call in this class starts with the
                    ' same steps.
                    CnBELTAVEL = oEncDec.DCMP(CC)
                    oEncDec.DFZ(CnBELTAVEL, PSW)

                    Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                        Dim cmd As New OleDb.OleDbCommand
                        cmd.Connection = Cnx
                        cmd.CommandTimeout = 60
                        cmd.CommandType = CommandType.StoredProcedure
                        ' Looks up the product number; only the first row returned is read.
                        cmd.CommandText = "sp_ConsultaInformacionAVI7"
                        cmd.Parameters.AddWithValue("@Serie", tbNumeroDeProducto.Text.Trim)

                        Cnx.Open()
                        oDR = cmd.ExecuteReader()
                        If oDR.HasRows Then
                            oDR.Read()
                            ' Comparing the trimmed text with "" using > tests for non-empty text.
                            ' A database null becomes an empty string through ToString, so a
                            ' missing receipt counts as unpaid.
                            If oDR.Item("Comprobante de pago").ToString.Trim > "" Then
                                MsgBox("Su liciencia permantente ha sido aprobada. Se procedera a realizar la descarga. Y se le pedira reinicie el sistema AVI5.net nuevamente. GRACIAS.")
                                lOK = True
                            Else
                                ' Only OK opens the payment form; Cancel leaves lOK False, so
                                ' nothing is downloaded.
                                If MsgBox("Se requiere enviar una copia del recibo de pago. Desea hacerlo ahora?", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "RECIBO DE PAGO.") = MsgBoxResult.Ok Then
                                    Dim oPago As New frmDatosDelPago
                                    oPago.tbNumeroDeProducto.Text = tbNumeroDeProducto.Text.Trim
                                    ' tbProcesoOK carries the result back from the dialog: it
                                    ' starts at 0 and CBool reads it after the dialog closes. The
                                    ' form must therefore leave a value CBool accepts, such as
                                    ' "0", "1", "True" or "False".
                                    oPago.tbProcesoOK.Text = 0
                                    ' ShowDialog blocks until the payment form closes, and the
                                    ' form is disposed only after its text box has been read.
                                    oPago.ShowDialog(Me)
                                    lOK = CBool(oPago.tbProcesoOK.Text)
                                    oPago.Dispose()
                                    If lOK Then
                                        MsgBox("El proceso de adquisicion de licencia definitiva ha sido enviado. Espere unos minutos e intente ingresar." & vbCrLf & "Cuando el proceso haya sido validado el sistema le permitira ingresar de la manera acostumbrada.", MsgBoxStyle.Exclamation, "LICENCIA DEFINITIVA")
                                    End If
                                Else
                                    lOK = False
                                End If
                            End If
                        Else
                            MsgBox("No se encontro la informacion del numero de serie proporcionado. Comuniquese a SYRALOR.", MsgBoxStyle.Critical, "NUMERO DE PRODUCTO NO REGISTRADO")
                            lOK = False
                        End If
                        ' Closing inside its own Try keeps an error on close from overriding the
                        ' result already decided; the Using block still disposes the connection.
                        Try
                            oDR.Close()
                            Cnx.Close()
                        Catch ex As Exception

                        End Try
                    End Using
                Catch ex As Exception
                    ' Any failure talking to the vendor, including a missing column in the reply,
                    ' lands here and skips the download step.
                    MsgBox("Ha ocurrido un error en el proceso de registro de licencia definitiva.", MsgBoxStyle.Exclamation, "LICENCIA DEFINITIVA")
                    lOK = False
                End Try
                Me.Cursor = Cursors.Default

                ' The download runs after an approved payment and also after the payment form
                ' reports success.
                If lOK Then
                    Me.Cursor = Cursors.WaitCursor
                    Try
                        'DESCARGAMOS EL ARCHIVO LLAVE PARA ESTE PRODUCTO
                        Dim oDS As New DataSet
                        Dim oDR As OleDb.OleDbDataReader = Nothing
                        Dim oEncDec As New clsProcGenerales.clsEncDec
                        Dim oSyraLor As New clsProcGenerales.clsSyraLor
                        Dim CC As String = oSyraLor.GetCCG3S()
                        Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
                        Dim CnBELTAVEL As String = ""

                        CnBELTAVEL = oEncDec.DCMP(CC)
                        oEncDec.DFZ(CnBELTAVEL, PSW)

                        Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                            Dim cmd As New OleDb.OleDbCommand
                            cmd.Connection = Cnx
                            cmd.CommandTimeout = 60
                            cmd.CommandType = CommandType.StoredProcedure
                            ' Returns a Resultado and, when it is "OK", the binary key in column
                            ' Llave.
                            cmd.CommandText = "sp_DescargaArchivoLlaveAVI7"
                            cmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)

                            Cnx.Open()
                            oDR = cmd.ExecuteReader()
                            If oDR.HasRows Then
                                oDR.Read()
                                If oDR.Item("Resultado") = "OK" Then
                                    Try
                                        ' The Llave value is assigned straight to a byte array; a
                                        ' null or non-binary value fails here and the inner Catch
                                        ' reports it.
                                        Dim Archivo() As Byte = oDR.Item("Llave")
                                        ' FileMode.Create replaces any existing avicnfg.cfg in the
                                        ' application folder with the downloaded bytes.
                                        Dim oFSTR As New FileStream(Application.StartupPath & "\avicnfg.cfg", FileMode.Create)
                                        oFSTR.Write(Archivo, 0, Convert.ToInt32(Archivo.Length))
                                        oFSTR.Close()
                                        ' The existence check after Close catches a write that
                                        ' produced no file, but it only warns.
                                        If Not File.Exists(Application.StartupPath & "\avicnfg.cfg") Then
                                            MsgBox("No se genero el archivo (avicnfg.cfg).", MsgBoxStyle.Critical, "CREAR ARCHIVO .CFG")
                                        End If
                                    Catch ex As Exception
                                        MsgBox("Error al generar el archivo (avicnfg.cfg).", MsgBoxStyle.Critical, "CREAR ARCHIVO .CFG")
                                    End Try
                                Else
                                    ' A non-OK answer, like a failed write above, only shows a
                                    ' message. lOK stays True, so the closing block still saves
                                    ' the number and reports success.
                                    MsgBox("Ha ocurrido un error al obtener el archivo llave.", MsgBoxStyle.Exclamation, "ERROR EN ARCHIVO LLAVE")
                                End If
                            End If
                            oDR.Close()
                            Cnx.Close()
                        End Using
                    Catch ex As Exception
                        MsgBox("Ha ocurrido un error al obtener el archivo llave.", MsgBoxStyle.Exclamation, "ERROR EN ARCHIVO LLAVE")
                    End Try
                    Me.Cursor = Cursors.Default
                End If
            End If
        Else
            MsgBox("No se ha obtenido el nombre del servidor desde SYRALOR." & vbCrLf & _
                    "Vuelva a intentarlo en unos momentos. O visite www.soporte-avi.example y reporte el fallo.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "NUMERO DE PRODUCTO NO OBTENIDO")
        End If

        ' Runs for every successful route; unlike Aceptar, it keeps the control open.
        If lOK Then
            ' An empty product number is never written to the registry.
            If tbNumeroDeProducto.Text.Trim.Length > 0 Then
                SaveSetting("AVI7", "CNFG", "NPRO", tbNumeroDeProducto.Text.Trim)
            End If
            pServidor = tbServidor.Text.Trim
            pBaseDeDatos = tbBaseDeDatos.Text.Trim
            pLicenciaOK = "OK"
            btnAceptar.Enabled = False
            MsgBox("El sistema AVI debe reiniciarse. Ingrese nuevamente al sistema", MsgBoxStyle.Information, "PROCESO TERMINADO CORRECTAMENTE")
        End If
    End Sub

    ''' <summary>
    ''' First-run registration. After two local checks it registers the contact data at the vendor
    ''' and asks for a product number for the customer number returned. It then validates that
    ''' number, which fills the server fields and the Cliente field needed later, and swaps the
    ''' register button for Next.
    ''' </summary>
    Private Sub btnRegistrarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrarDatos.Click
        Dim lOK As Boolean = False
        Dim lBDDValidada As Integer = 1
        Dim lserieValidada As Integer = 0

        ' Two equal numbers are rejected, including two empty ones. ValidarGrabarDatos normally
        ' keeps this button disabled when both phones are empty.
        If tbCelular.Text.Trim = tbTelefonoFijo.Text.Trim Then
            MsgBox("Los números telefonicos no pueden ser iguales. Verifique.", MsgBoxStyle.Exclamation, "CONTACTO TELEFONICO")
            tbCelular.Select()
            tbCelular.Focus()
            Exit Sub
        End If

        ' Checked again at click time so mismatched addresses never reach the registration call.
        If Not tbCorreoElectronico.Text.Trim = tbConfirmarCorreo.Text.Trim Then
            MsgBox("No coinciden las direcciones de correo electronico especificadas. Verifique.", MsgBoxStyle.Exclamation, "DIRECCION DE CORREO NO COINCIDE")
            tbCorreoElectronico.Select()
            tbCorreoElectronico.Focus()
            Exit Sub
        Else
            'TODOS LOS DATOS ESTAN OK
        End If

        '1.- RECOPILAMOS LOS DATOS DEL NUEVO CLIENTE PARA EL REGISTRO INICIAL DE PERIODO DE PRUEBA
        lBDDValidada = btnRegistrarDatosClick()

        ' tbCliente was just filled by btnRegistrarDatosClick on "OK" or "REG". When it is not
        ' numeric, 0 goes to the product-number request.
        Dim lCliente As Integer = 0
        If IsNumeric(tbCliente.Text) Then
            lCliente = CInt(tbCliente.Text)
        End If
        'SI HAY UN CLIENTE ASIGNADO PROCEDEMOS A REGISTRAR LA NUEVA LICENCIA
        If lBDDValidada = 1 Or lBDDValidada = 2 Then
            '2.- SOLICITAR EL NUMERO DE LICENCIA DEL NUEVO CLIENTE
            lserieValidada = SolicitaNumeroDeProducto(lCliente)

            '3.- VALIDAMOS EL NUEVO NUMERO DE PRODUCTO
            If lserieValidada Then
                ' Validation runs only when a number was issued. It fetches the server data and
                ' sets Cliente.
                btnValidarClick()
            End If
            ' The buttons swap even when the product-number request failed, so the user moves on
            ' with whatever number the box holds.
            btnRegistrarDatos.Visible = False
            btnRegistrarDatos.Enabled = False
            btnSiguienteDP.Visible = True
            btnSiguienteDP.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Moves from the personal-data tab to the trial tab. For an already registered customer it
    ''' first offers the databases the vendor holds for them, so an existing name can be reused.
    ''' </summary>
    Private Sub btnSiguienteDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguienteDP.Click
        'si el cliente ya estaba registrado despliego las bases de datos registradas para el
        'usuario registrado.
        If ClienteYR Then
            ' This local NDP hides the property of the same name and receives the chosen database
            ' name without the AVI7 prefix.
            Dim NDP As String = ""
            ' Uses the Cliente field set by btnValidarClick, not tbCliente. The proposed name is
            ' the current box text, returned unchanged when the customer has no databases.
            If MostrarBasesDeDatosDelCliente(Cliente, tbBaseDeDatos.Text.Trim, NDP) Then
                tbBaseDeDatos.Text = NDP
                tbBaseDeDatos.Enabled = False
            Else
                ' Also shown when the user closes the selection form without accepting, because
                ' MostrarBasesDeDatosDelCliente then returns False.
                MsgBox("El nombre seleccionado para la base de datos ya esta en uso. Seleccione uno diferente.", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "NOMBRE DE BASE DE DATOS")
            End If
        End If
        ' The indexes refer to the current TabPages collection; with all three tabs present, 0 is
        ' personal data and 1 is the trial tab. The tab switch and enabling Aceptar happen
        ' whatever the lookup above returned.
        TabControl1.TabPages(0).Enabled = False
        TabControl1.TabPages(1).Enabled = True
        TabControl1.SelectedIndex = 1
        btnAceptar.Enabled = True
    End Sub

    Private Sub btnValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidar.Click
        ' Manual validation of a number loaded by MuestraLaInformacionRecopilada; the same routine
        ' runs on its own after registration.
        btnValidarClick()
    End Sub

    Private Sub btnSiguienteLDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguienteLDP.Click
    End Sub

    ''' <summary>
    ''' Shared focus handler for the text inputs. sender is late-bound, so backcolor and selectall
    ''' resolve at run time, and the empty Catch ignores any control lacking them.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumeroDeProducto.GotFocus, tbNombre.GotFocus, tbCorreoElectronico.GotFocus, tbConfirmarCorreo.GotFocus, tbBaseDeDatos.GotFocus, tbRazonSocial.GotFocus, tbCelular.GotFocus, tbTelefonoFijo.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTelefonoFijo.KeyPress, tbCelular.KeyPress
        ' The typed character is upper-cased and turned into its code. Escape (27) and Enter (13)
        ' always pass. Any other key is dropped when oProcGenerales.SoloTelefonos returns a code
        ' different from the one it received.
        Dim Key As Short = Asc(UCase(e.KeyChar))
        If Not Key = Keys.Escape And Not Key = Keys.Enter Then
            If Key <> oProcGenerales.SoloTelefonos(Key, False) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbBaseDeDatos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBaseDeDatos.KeyPress
        ' Same filter pattern for the database name, using SoloLetrasYNumeros with its flag
        ' arguments. Here Escape and Enter get no exception, so they too depend on the helper.
        Dim Key As Short = Asc(UCase(e.KeyChar))
        If Key <> oProcGenerales.SoloLetrasYNumeros(Key, False, False, True, False) Then
            e.Handled = True
        End If
    End Sub

    Private Sub CamposAlfanumericos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNombre.Leave, tbCorreoElectronico.Leave, tbConfirmarCorreo.Leave, tbRazonSocial.Leave, tbCelular.Leave, tbTelefonoFijo.Leave
        ' The register button is enabled only when VerificarCamposLlenos passes, and Next is
        ' disabled in both branches. After registration, only a new btnRegistrarDatos_Click
        ' re-enables Next. Leaving an email box with differing addresses shows
        ' VerificarCamposLlenos' message.
        If VerificarCamposLlenos() Then
            btnRegistrarDatos.Enabled = True
            btnSiguienteDP.Enabled = False
        Else
            btnRegistrarDatos.Enabled = False
            btnSiguienteDP.Enabled = False
        End If
    End Sub

    Private Sub ucConfiguraAcceso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If tbNombre.Enabled Then
            tbNombre.Select()
            tbNombre.Focus()
        End If
    End Sub

    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumeroDeProducto.LostFocus, tbNombre.LostFocus, tbCorreoElectronico.LostFocus, tbConfirmarCorreo.LostFocus, tbBaseDeDatos.LostFocus, tbRazonSocial.LostFocus, tbCelular.LostFocus, tbTelefonoFijo.LostFocus
        Try
            ' Restores SystemColors.Control rather than the box's earlier colour, so every visited
            ' box ends up with the control background.
            sender.backcolor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the tab area and the Aceptar button tracking the control size. At the designer size of
    ''' 571 x 454, the tabs become 566 x 239 and Aceptar moves to top 388, left 503.
    ''' </summary>
    Private Sub ucConfiguraAcceso_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        TabControl1.Width = Me.Width - 5
        TabControl1.Height = Me.Height - 215

        ' The picture behind the register button is moved onto it so the two stay stacked.
        pbRegistrarDatos.Top = btnRegistrarDatos.Top
        pbRegistrarDatos.Left = btnRegistrarDatos.Left

        btnAceptar.Top = Me.Height - 66
        btnAceptar.Left = Me.Width - 68
    End Sub

    Private Sub tbBaseDeDatos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBaseDeDatos.TextChanged
        ' Aceptar needs more than five trimmed characters: ABCDE keeps it disabled, while ABCDEF
        ' enables it. This also fires when MuestraLaInformacionRecopilada sets the text.
        If Len(tbBaseDeDatos.Text.Trim) > 5 Then
            btnAceptar.Enabled = True
        Else
            btnAceptar.Enabled = False
        End If
    End Sub

    Private Sub DatosPersonales_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNombre.TextChanged, tbRazonSocial.TextChanged, tbConfirmarCorreo.TextChanged, tbCorreoElectronico.TextChanged, tbCelular.TextChanged, tbTelefonoFijo.TextChanged
        ' Runs on every keystroke in the personal-data boxes. It paints the register button green
        ' or red from ValidarGrabarDatos, which also updates the email-match icon.
        If ValidarGrabarDatos() = True Then
            btnRegistrarDatos.BackgroundImage = pbDktGreen.BackgroundImage
            btnRegistrarDatos.Enabled = True
        Else
            btnRegistrarDatos.BackgroundImage = pbDktRed.BackgroundImage
            btnRegistrarDatos.Enabled = False
        End If
    End Sub

    Private Sub ValidarNumerosTelefonicos_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbTelefonoFijo.Validating, tbCelular.Validating
        ' Empty values pass. A non-empty value must be exactly 10 characters and all digits:
        ' 5512345678 passes, while 55-1234567 has 10 characters but fails TELCELValido. e.Cancel
        ' keeps focus in the box until the value is corrected.
        If sender.text.trim > "" Then
            If sender.text.ToString.trim.Length = 10 Then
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

    Private Sub ValidarCorreoElectronico_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCorreoElectronico.Validating, tbConfirmarCorreo.Validating
        ' Empty values pass so the user can leave the box; non-empty ones must satisfy
        ' CorreoValido, otherwise focus stays in the box.
        If sender.text.trim > "" Then
            If Not CorreoValido(sender.text.trim) Then
                e.Cancel = True
                MsgBox("El formato del CORREO ELECTRONICO no es valido. Verifique")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the server, instance, port, their L counterparts, the database name, TDA and FL for a
    ''' product number at the vendor. Returns True only when the first row's Resultado is "OK". No
    ''' rows or another result give False; an exception also gives False and shows its text.
    ''' </summary>
    Private Function Actualiza_SIPBAF(ByVal Serie As String, ByVal SRV As String, ByVal INS As String, ByVal PTO As Integer, ByVal SRVL As String, ByVal INSL As String, ByVal PTOL As Integer, ByVal BDD As String, ByVal TDA As Integer, ByVal FL As Integer) As Boolean
        Actualiza_SIPBAF = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim oDR As OleDb.OleDbDataReader = Nothing
            Dim oEncDec As New clsProcGenerales.clsEncDec
            Dim oSyraLor As New clsProcGenerales.clsSyraLor
            Dim CC As String = oSyraLor.GetCCG3S()
            Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
            Dim CnBELTAVEL As String = ""

            CnBELTAVEL = oEncDec.DCMP(CC)
            oEncDec.DFZ(CnBELTAVEL, PSW)

            Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = Cnx
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_ActualizaAVI7_SIPBAF"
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

                Cnx.Open()
                oDR = cmd.ExecuteReader()
                If oDR.HasRows Then
                    oDR.Read()
                    If oDR.Item("Resultado") = "OK" Then
                        Actualiza_SIPBAF = True
                    End If
                End If
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al actualizar SIP.BAF " & ex.Message, MsgBoxStyle.Exclamation, "BASE DE DATOS")
            Actualiza_SIPBAF = False
        End Try

        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Registers the contact data through oMantClientes.RegistrarPeriodoDePrueba and reads the
    ''' first row. Returns 0 on "NOK" or an exception, 1 on "OK" (new customer) and 2 on "REG"
    ''' (already known, ClienteYR set). In the last two cases tbCliente receives the customer
    ''' number. An empty reply or any other Resultado keeps the starting value 1, which the caller
    ''' treats as success.
    ''' </summary>
    Private Function btnRegistrarDatosClick() As Integer
        btnRegistrarDatosClick = 1
        Dim oDR As OleDb.OleDbDataReader = Nothing
        ' Declared without a type, these are Object; any left unfilled stay Nothing and are passed
        ' that way to the registration call.
        Dim Nombre = Nothing
        Dim TelFijo = Nothing
        Dim TelCel = Nothing
        Dim CorreoE = Nothing
        ClienteYR = False

        '1.- PRIMEROS LOS DATOS PERSONALES, NOMBRE Y/O RAZON SOCIAL, TELEFONOS Y EMAIL
        If tbNombre.Text.Trim.Length > 0 Then
            ' The name wins whenever it is present, and the company name is used only when the
            ' name is empty. With the name empty and the company ACME, ACME is sent.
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

        ' Each phone is taken only when present, so with only a landline TelCel stays Nothing.
        If tbCelular.Text.Trim.Length > 0 Then
            If tbTelefonoFijo.Text.Trim.Length > 0 Then
                TelCel = tbCelular.Text.Trim
                TelFijo = tbTelefonoFijo.Text.Trim
            Else
                TelCel = tbCelular.Text.Trim
            End If
        Else
            If tbTelefonoFijo.Text.Trim.Length > 0 Then
                TelFijo = tbTelefonoFijo.Text.Trim
            End If
        End If

        CorreoE = tbCorreoElectronico.Text.Trim

        Try
            'PRIMERO INTENTAMOS VALIDAR AL USUARIO DE NO SER ASI LO REGISTRAMOS
            'DE ANTEMANO YA VIENE ASIGNADO EL NUMERO DE LICENCIA
            'SI EL USUARIO YA ESTA REGISTRADO SÓLO LE ASIGNAMOS EL NÚMERO DE CLIENTE Y CONTINUAMOS
            'CON EL PROCESO.
            oDR = oMantClientes.RegistrarPeriodoDePrueba("AVI7SyraLor", "servidor-registro.example,3057", Nombre, TelFijo, TelCel, CorreoE)

            ' The registration server and database are fixed arguments in the call above, not the
            ' values chosen in this panel.
            If oDR.HasRows Then
                oDR.Read()
                If oDR.Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.soporte-avi.example para asesoria tecnica.", vbInformation, "ERROR AL REGISTRAR CLIENTE")
                    btnRegistrarDatosClick = 0
                ElseIf oDR.Item("Resultado") = "OK" Then
                    tbCliente.Text = oDR.Item("Cliente")
                    MsgBox("Se le ha asignado el numero [" & oDR.Item("Cliente") & "] como numero de cliente.", vbInformation, "CLIENTE REGISTRADO")
                    btnRegistrarDatosClick = 1
                ElseIf oDR.Item("Resultado") = "REG" Then
                    tbCliente.Text = oDR.Item("Cliente")
                    ClienteYR = True
                    MsgBox("Sus datos ya se encuentran registrados como cliente numero [" & oDR.Item("Cliente") & "] Se asignará la base de datos correspondiente.", MsgBoxStyle.Information, "CLIENTE YA REGISTRADO")
                    btnRegistrarDatosClick = 2
                End If
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.soporte-avi.example para asesoria tecnica.", vbInformation, "ERROR AL REGISTRAR CLIENTE")
            btnRegistrarDatosClick = 0
            ClienteYR = False
        End Try
    End Function

    Private Function CorreoValido(ByVal eMail As String) As Boolean
        CorreoValido = True
        Dim expresion As String
        expresion = "^([0-9a-zñ\-A-ZÑ]([-\.\w]*[0-9a-zñ\-A-ZÑ])*@([0-9a-zñ\-A-ZÑ][-\w]*[0-9a-zñ\-A-ZÑ]\.)+[a-zñA-ZÑ]{2,9})$"
        If Not Regex.IsMatch(eMail, expresion) Then
            CorreoValido = False
        End If
    End Function

    ''' <summary>
    ''' Creates the database by calling sp_CreaNuevaBaseDeDatosAVI7 in master on the customer's
    ''' assigned server. It succeeds only when the first column of the first row is the text
    ''' "AVI7Master"; any other value, no rows or an exception return False.
    ''' </summary>
    Private Function CreaNuevaBaseDeDatos(ByVal NombreBDD As String) As Boolean
        CreaNuevaBaseDeDatos = False
        Dim CnSQLServer As String = ""
        Me.Cursor = Cursors.WaitCursor
        CnSQLServer = tbServidor.Text.Trim
        ' The data source is server,port with no instance. For example, server SRV01 and port 1433
        ' give SRV01,1433. ValidaElNombreDeBDDAUtilizar builds server\instance,port instead.
        CnSQLServer = CnSQLServer + "," + tbPuerto.Text.Trim

        Try
            Dim oDR As OleDb.OleDbDataReader = Nothing
            Using Cnx As New OleDb.OleDbConnection("Provider=SqlOleDB;Data Source=" & CnSQLServer & "; Initial Catalog=master; User Id=sa; Password=PASSWORD_PLACEHOLDER")
                Dim Cmd As New OleDb.OleDbCommand
                Cmd.Connection = Cnx
                Cmd.CommandTimeout = 60
                Cmd.CommandType = CommandType.StoredProcedure
                Cmd.CommandText = "sp_CreaNuevaBaseDeDatosAVI7"
                Cmd.Parameters.AddWithValue("@NombreBDD", NombreBDD.Trim)

                Cnx.Open()
                oDR = Cmd.ExecuteReader
                If oDR.HasRows Then
                    oDR.Read()
                    If oDR.Item(0) = "AVI7Master" Then
                        CreaNuevaBaseDeDatos = True
                    End If
                End If
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de base de datos. [Err.003] " & ex.Message(), MsgBoxStyle.Exclamation, "BASE DE DATOS")
            CreaNuevaBaseDeDatos = False
        End Try
        Me.Cursor = Cursors.Default
    End Function

    Private Function CreaUsuarioAdministrador(ByVal NombreBDD As String) As Boolean
        CreaUsuarioAdministrador = False
        Dim CnSQLServer As String = ""
        Me.Cursor = Cursors.WaitCursor
        CnSQLServer = tbServidor.Text.Trim
        CnSQLServer = CnSQLServer + "," + tbPuerto.Text.Trim
        ' Every AVI7 is stripped here and one is prefixed in the connection string. Both
        ' FARMACIASX and AVI7FARMACIASX therefore open catalog AVI7FARMACIASX and send FARMACIASX
        ' as @Perfil. Returns True only on Resultado "OK".
        NombreBDD = Replace(NombreBDD.Trim, "AVI7", "")

        Try
            Dim oDR As OleDb.OleDbDataReader = Nothing
            Using Cnx As New OleDb.OleDbConnection("Provider=SqlOleDB;Data Source=" & CnSQLServer.Trim & "; Initial Catalog=" & "AVI7" & NombreBDD.Trim & "; User Id=sa; Password=PASSWORD_PLACEHOLDER")
                Dim Cmd As New OleDb.OleDbCommand
                Cmd.Connection = Cnx
                Cmd.CommandTimeout = 60
                Cmd.CommandType = CommandType.StoredProcedure
                Cmd.CommandText = "sp_GrabarUsuarioAdministrador"
                Cmd.Parameters.AddWithValue("@Grupo", 1)
                Cmd.Parameters.AddWithValue("@Perfil", NombreBDD.Trim)
                Cmd.Parameters.AddWithValue("@Nombre", "Administrador Local del Sistema AVI")
                Cmd.Parameters.AddWithValue("@Ubicacion", "Direccion General")

                Cnx.Open()
                oDR = Cmd.ExecuteReader
                If oDR.HasRows Then
                    oDR.Read()
                    If oDR.Item("Resultado") = "OK" Then
                        CreaUsuarioAdministrador = True
                    End If
                End If
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro del usuario administrador de base de datos. " & ex.Message(), MsgBoxStyle.Exclamation, "ADMINISTRADOR LOCAL DE BASE DE DATOS")
            CreaUsuarioAdministrador = False
        End Try
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Returns the reader produced by sp_BDDPorClienteAVI7 for a customer, or Nothing when the call
    ''' throws.
    ''' </summary>
    Private Function ConsultarBasesDeDatosRegistradas(ByVal Cliente As String) As OleDb.OleDbDataReader
        ConsultarBasesDeDatosRegistradas = Nothing

        Dim oEncDec As New clsProcGenerales.clsEncDec
        Dim oSyraLor As New clsProcGenerales.clsSyraLor
        Dim CC As String = oSyraLor.GetCCG3S()
        Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
        Dim CnBELTAVEL As String = ""
        CnBELTAVEL = oEncDec.DCMP(CC)
        oEncDec.DFZ(CnBELTAVEL, PSW)

        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = Cnx
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_BDDPorClienteAVI7"
                cmd.Parameters.AddWithValue("@Cliente", Cliente)
                Cnx.Open()
                ConsultarBasesDeDatosRegistradas = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al leer bases de datos por cliente.", MsgBoxStyle.Exclamation, "ERROR EN BASES DE DATOS")
            ConsultarBasesDeDatosRegistradas = Nothing
        End Try
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Downloads the key file the same way as the inline block in btnLicenciaDefinitiva_Click, but
    ''' reports the outcome. It starts True and turns False only on a non-OK Resultado, a write
    ''' error, a file missing afterwards or an exception. An empty reply leaves it True. The
    ''' procedure receives tbNumeroDeProducto's trimmed text.
    ''' </summary>
    Private Function DescargarArchivoLlave(ByVal NumeroDeProducto As String) As Boolean
        DescargarArchivoLlave = True
        Dim oEncDec As New clsProcGenerales.clsEncDec
        Dim oSyraLor As New clsProcGenerales.clsSyraLor
        Dim CC As String = oSyraLor.GetCCG3S()
        Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
        Dim CnBELTAVEL As String = ""
        CnBELTAVEL = oEncDec.DCMP(CC)
        oEncDec.DFZ(CnBELTAVEL, PSW)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim oDR As OleDb.OleDbDataReader = Nothing
            Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = Cnx
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_DescargaArchivoLlaveAVI7"
                cmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)
                Cnx.Open()
                oDR = cmd.ExecuteReader()
                If oDR.HasRows Then
                    oDR.Read()
                    If oDR.Item("Resultado") = "OK" Then
                        Try
                            Dim Archivo() As Byte = oDR.Item("Llave")
                            Dim oFSTR As New FileStream(Application.StartupPath & "\avicnfg.cfg", FileMode.Create)
                            oFSTR.Write(Archivo, 0, Convert.ToInt32(Archivo.Length))
                            oFSTR.Close()
                            If Not File.Exists(Application.StartupPath & "\avicnfg.cfg") Then
                                MsgBox("No se genero el archivo (avicnfg.cfg).", MsgBoxStyle.Critical, "CREAR ARCHIVO .CFG")
                                DescargarArchivoLlave = False
                            End If
                        Catch ex As Exception
                            MsgBox("Error al generar el archivo (avicnfg.cfg).", MsgBoxStyle.Critical, "CREAR ARCHIVO .CFG")
                            DescargarArchivoLlave = False
                        End Try
                    Else
                        MsgBox("Ha ocurrido un error al obtener el archivo llave.1.", MsgBoxStyle.Exclamation, "ERROR EN ARCHIVO LLAVE")
                        DescargarArchivoLlave = False
                    End If
                End If
                oDR.Close()
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al obtener el archivo llave.2.", MsgBoxStyle.Exclamation, "ERROR EN ARCHIVO LLAVE")
            DescargarArchivoLlave = False
        End Try
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Registers this machine and the trial period at the vendor, then writes the trial key file.
    ''' The disk serial is read first and sent with the product number. Only a Resultado of "OK"
    ''' leads to key generation; otherwise the server's Mensaje is shown.
    ''' </summary>
    Private Function GeneraArchivoLlaveDeDemostracion(ByVal NumeroDeProducto As String) As Boolean
        GeneraArchivoLlaveDeDemostracion = False
        Dim oEncDec As New clsProcGenerales.clsEncDec
        Dim oSyraLor As New clsProcGenerales.clsSyraLor
        Dim CC As String = oSyraLor.GetCCG3S()
        Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
        Dim CnBELTAVEL As String = ""
        CnBELTAVEL = oEncDec.DCMP(CC)
        oEncDec.DFZ(CnBELTAVEL, PSW)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim SerieDeDD = Nothing
            Dim oDR As OleDb.OleDbDataReader = Nothing
            ' SerieDeDD receives the home drive's volume information, and the same value goes both
            ' to the vendor and into the key.
            NumDeSerieDD(SerieDeDD)
            Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = Cnx
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 60
                cmd.CommandText = "sp_ActualizaDDyPeriodoDeUsoAVI7"
                cmd.Parameters.AddWithValue("@NumDeProducto", NumeroDeProducto)
                cmd.Parameters.AddWithValue("@SerieDeDD", SerieDeDD)
                Cnx.Open()
                oDR = cmd.ExecuteReader()
                If oDR.HasRows Then
                    oDR.Read()
                    If oDR.Item("Resultado") = "OK" Then
                        ' Set before the key is generated, so an error KeyGen7 reports through
                        ' MensajeError is shown but the function still returns True.
                        GeneraArchivoLlaveDeDemostracion = True
                        Dim Msg As String = Nothing
                        Dim KyG7 As New dllKeyGen7.clsKeyGen7
                        KyG7.NumeroDeProducto = NumeroDeProducto
                        KyG7.NumeroDeDiscoDuro = SerieDeDD
                        ' Licence type D with a start date formatted yyyy/MM/dd from the current
                        ' clock. The Cliente field comes from btnValidarClick, so validation must
                        ' have run before Aceptar.
                        KyG7.TipoDeLicencia = "D"
                        KyG7.FechaDeInicio = Format(Now(), "yyyy/MM/dd")
                        KyG7.Cliente = CStr(Cliente)
                        KyG7.Servidor = tbServidor.Text.Trim
                        KyG7.Instancia = tbInstancia.Text.Trim
                        KyG7.Puerto = tbPuerto.Text.Trim
                        ' AVI7 is prepended to the box text as it stands; for FARMACIASX the key
                        ' records AVI7FARMACIASX.
                        KyG7.BaseDeDatos = "AVI7" & tbBaseDeDatos.Text.Trim
                        KyG7.RutaAplicacion = Application.StartupPath
                        KyG7.KeyGen7()

                        Msg = KyG7.MensajeError
                        If Msg.Trim > "" Then
                            MsgBox(Msg, MsgBoxStyle.Critical, "ERROR AL CREAR ARCHIVO LLAVE")
                        End If
                    Else
                        MsgBox(oDR.Item("Mensaje"), MsgBoxStyle.Exclamation, "BASE DE DATOS")
                        GeneraArchivoLlaveDeDemostracion = False
                    End If
                End If
                oDR.Close()
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de generacion de llave de demostracion. " & ex.Message(), MsgBoxStyle.Exclamation, "BASE DE DATOS")
            GeneraArchivoLlaveDeDemostracion = False
        End Try
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Lists the customer's existing databases and lets the user pick one in frmBDDRegistradas.
    ''' With rows, it returns True only when the user accepts with a non-empty choice, passing it
    ''' back without AVI7, so AVI7FARMACIASX becomes FARMACIASX. Cancelling or an empty choice
    ''' returns False. With no rows, the proposed name is returned along with True.
    ''' </summary>
    Private Function MostrarBasesDeDatosDelCliente(ByVal Cliente As Integer, ByVal BDDPropuesta As String, ByRef BDDSeleccionada As String) As Boolean
        MostrarBasesDeDatosDelCliente = False
        Dim oEncDec As New clsProcGenerales.clsEncDec
        Dim oSyraLor As New clsProcGenerales.clsSyraLor
        Dim CC As String = oSyraLor.GetCCG3S()
        Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
        Dim CnBELTAVEL As String = ""
        CnBELTAVEL = oEncDec.DCMP(CC)
        oEncDec.DFZ(CnBELTAVEL, PSW)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim oDR As OleDb.OleDbDataReader = Nothing
            Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = Cnx
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_BDDPorClienteAVI7"
                cmd.Parameters.AddWithValue("@Cliente", Cliente)
                Cnx.Open()
                oDR = cmd.ExecuteReader()
                If oDR.HasRows Then
                    Dim oDS As New DataSet
                    oDS.Tables.Add("BDDCliente")
                    oDS.Tables("BDDCliente").Load(oDR)
                    'SI EL CLIENTE YA TIENE UNA O MAS BASE DE DATOS ABRIMOS 
                    'EL FORMULARIO PARA QUE SELECCIONE LA BASE DE DATOS A 
                    'UTILIZAR QUE PUEDE SER UNA DE LAS QUE YA TIENE EXISTENTES O 
                    'LA PROPUESTA
                    If oDS.Tables("BDDCliente").Rows.Count > 0 Then
                        Dim oFrm As New frmBDDRegistradas
                        ' The combo is filled from the loaded table using its BDD and Cliente
                        ' columns, and the choice is read back as the combo's Text.
                        oProcGenerales.LlenarComboDS(oFrm.cmbBasesDeDatos, oDS.Tables("BDDCliente"), "BDD", "Cliente")
                        oFrm.StartPosition = FormStartPosition.CenterParent
                        oFrm.ShowDialog(Me)

                        If oFrm.ClickEnAceptar Then
                            If oFrm.cmbBasesDeDatos.Text = "" Then
                                MostrarBasesDeDatosDelCliente = False
                            Else
                                'SI SE SELECCIONO ALGUN ELEMENTO
                                BDDSeleccionada = Replace(oFrm.cmbBasesDeDatos.Text.Trim, "AVI7", "")
                                MostrarBasesDeDatosDelCliente = True
                            End If
                        End If
                    End If
                Else
                    'MUESTRA LA BASE DE DATOS PROPUESTA POR EL SISTEMA
                    BDDSeleccionada = BDDPropuesta.Trim
                    MostrarBasesDeDatosDelCliente = True
                End If
                oDR.Close()
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al leer las bases de datos registradas. " & ex.Message(), MsgBoxStyle.Exclamation, "LECTURA DE BASE DE DATOS")
            MostrarBasesDeDatosDelCliente = False
        End Try
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Looks up the customer number for a product number through sp_ConsultaInformacion. Returns it
    ''' when the Cliente column is numeric, and 0 for a non-numeric value, no rows or an error.
    ''' </summary>
    Private Function ObtenerElNumeroDeCliente(ByRef NumeroDeProducto As String) As Integer
        Me.Cursor = Cursors.WaitCursor
        ObtenerElNumeroDeCliente = 0
        Dim oDR As OleDb.OleDbDataReader = Nothing
        Dim oEncDec As New clsProcGenerales.clsEncDec
        Dim oSyraLor As New clsProcGenerales.clsSyraLor
        Dim CC As String = oSyraLor.GetCCG3S()
        Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
        Dim CnBELTAVEL As String = ""

        CnBELTAVEL = oEncDec.DCMP(CC)
        oEncDec.DFZ(CnBELTAVEL, PSW)

        Try
            Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = Cnx
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_ConsultaInformacion"
                cmd.Parameters.AddWithValue("@Serie", NumeroDeProducto)

                Cnx.Open()
                oDR = cmd.ExecuteReader()
                If oDR.HasRows Then
                    oDR.Read()
                    'AQUI SE VALIDA SI EL POR CLIENTE SE INGRESO EL NUMERO DE PRODUCTO PERO SE NO SE HA 
                    'REGISTRADO EL CLIENTE AL LLENAR LOS DATOS PERSONALES
                    'O SE ENCONTRO UN NUMERO DE CLIENTE DESDE SYRALOR?
                    If IsNumeric(oDR.Item("Cliente")) Then
                        'ES UN NUMERO VALIDO EL QUE DEVUELVE SYRALOR
                        'PARA EL USUARIO EN TURNO
                        ObtenerElNumeroDeCliente = CInt(oDR.Item("Cliente"))
                    Else
                        ObtenerElNumeroDeCliente = 0
                    End If
                End If
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de base de datos. [Err.001]", MsgBoxStyle.Exclamation, "BASE DE DATOS")
            ObtenerElNumeroDeCliente = 0
        End Try
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Asks oLicencias for a product number for the customer and writes it into tbNumeroDeProducto.
    ''' Returns False with a message when the answer is empty or the call throws; a Nothing answer
    ''' throws at Trim and takes the second path. The parameter hides the Cliente field.
    ''' </summary>
    Private Function SolicitaNumeroDeProducto(ByVal Cliente As Integer) As Boolean
        SolicitaNumeroDeProducto = True
        Dim oNumeroDeLicencia As String = ""
        'SOLICITAMOS A SYRALOR EL NÚMERO DE LICENCIA PARA ESTE USUARIO
        Try
            oNumeroDeLicencia = oLicencias.SolicitaNumeroDeProducto("BaseDeDatosControl", "ServidorControl", Cliente)
            If oNumeroDeLicencia.Trim.Length > 0 Then
                tbNumeroDeProducto.Text = oNumeroDeLicencia.Trim
            Else
                MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.soporte-avi.example para asesoria tecnica.", vbInformation, "ERROR AL REGISTRAR CLIENTE")
                SolicitaNumeroDeProducto = False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al registrar su informacion, comuniquese a www.soporte-avi.example para asesoria tecnica.", vbInformation, "ERROR AL REGISTRAR CLIENTE")
            SolicitaNumeroDeProducto = False
        End Try
    End Function

    Private Function TELCELValido(ByVal TelCel As String) As Boolean
        TELCELValido = True
        Dim expresion As String
        ' Exactly ten digits with nothing else: 5512345678 passes, while 551234567 and 55 1234567
        ' fail.
        expresion = "^[0-9]{10}$"
        If Not Regex.IsMatch(TelCel, expresion) Then
            TELCELValido = False
        End If
    End Function

    Private Function ValidaElNombreDeBDDAUtilizar(ByVal BaseDeDatos As String) As Integer
        'ESTA FUNCIÓN SE USA SÓLO CUANDO EL USUARIO, YA INGRESO UNA SERIE VALIDADA POR SYRALOR
        '1.-VALIDAMOS QUE NO HAYA NINGÚN OTRO NUMERO DE SERIE CON EL MISMO NOMBRE DE BDD.
        '2.-SI PASA LA PRUEBA 1 BUSCAMOS EN EL SERVIDOR REMOTO SI LA BASE DE DATOS YA 
        'FUE ACTUALIZADA O SI SE DEBE CREAR.
        '3.- SI LA BASE DE DATOS YA EXISTE SÓLO ACTUALIZAMOS LOS VALORES EN SIP.BAF
        ValidaElNombreDeBDDAUtilizar = 0
        Try
            Dim oDR As OleDb.OleDbDataReader = Nothing
            ' For example, server SRV01, instance AVI and port 1433 give the data source
            ' SRV01\AVI,1433.
            Using Cnx As New OleDb.OleDbConnection("Provider=SqlOleDB;Data Source=" & tbServidor.Text.Trim & "\" & tbInstancia.Text.Trim & "," & tbPuerto.Text.Trim & "; Initial Catalog=master; User Id=sa; Password=PASSWORD_PLACEHOLDER")
                Dim Cmd As New OleDb.OleDbCommand
                Cmd.Connection = Cnx
                Cmd.CommandTimeout = 60
                Cmd.CommandType = CommandType.StoredProcedure
                Cmd.CommandText = "sp_ValidaExistenciaDeBDD"
                Cmd.Parameters.AddWithValue("@NombreBDD", BaseDeDatos.Trim)

                Cnx.Open()
                oDR = Cmd.ExecuteReader

                If oDR.HasRows Then
                    oDR.Read()
                    If oDR.Item("Resultado") = "RSRV" Then
                        'SE RECHAZA EL NOMBRE DE BDD ESTA EN USO EN OTROS NUMERO DE SERIE DE ESTE CLIENTE
                        ValidaElNombreDeBDDAUtilizar = 1
                    ElseIf oDR.Item("Resultado") = "NOK" Then
                        'SI LA BDD YA EXISTE COMO TAL SÓLO DEBEMOS ACTUALIZAR LOS VALORES EN SIP.BAF
                        ValidaElNombreDeBDDAUtilizar = 2
                    ElseIf oDR.Item("Resultado") = "OK" Then
                        'SI LA BDD NO EXISTE SE CREARÁ
                        ValidaElNombreDeBDDAUtilizar = 0
                    End If
                End If
                oDR.Close()
                Cnx.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de base de datos. [Err.002]", MsgBoxStyle.Exclamation, "BASE DE DATOS")
            ValidaElNombreDeBDDAUtilizar = 3
        End Try
    End Function

    ''' <summary>
    ''' Runs on every keystroke to colour the register button. It needs a name or company name, at
    ''' least one phone, and two identical non-empty emails. It also sets pbIguales to the equal or
    ''' different icon.
    ''' </summary>
    Private Function ValidarGrabarDatos() As Boolean
        ValidarGrabarDatos = True
        Dim Nombre As String = ""
        Dim RazonSocial As String = ""
        Dim Celular As String = ""
        Dim TelFijo As String = ""
        Dim eMail As String = ""
        Dim Confirmacion As String = ""

        Nombre = tbNombre.Text.Trim
        RazonSocial = tbRazonSocial.Text.Trim
        Celular = tbCelular.Text.Trim
        TelFijo = tbTelefonoFijo.Text.Trim
        eMail = tbCorreoElectronico.Text.Trim
        Confirmacion = tbConfirmarCorreo.Text.Trim

        'VALIDAMOS QUE SOLO UNO DE LOS DOS (NOMBRE/RAZON SOCIAL) DE ESTE CAMPO ESTE LLENO
        If Nombre.Trim = "" And RazonSocial.Trim = "" Then
            ' Fails only when both are empty, so either or both may be filled.
            ValidarGrabarDatos = False
        End If

        'VALIDAMOS SI EXISTE UN TELEFONO AL QUE SE PUEDA CONTACTAR AL DISTRIBUIDOR O CLIENTE
        If Celular.Trim = "" And TelFijo.Trim = "" Then
            ValidarGrabarDatos = False
        End If

        'VALIDAMOS QUE EL EMAIL INGRESADO SEA VALIDO
        If eMail.Trim = "" And Confirmacion.Trim = "" Then
            ValidarGrabarDatos = False
            pbIguales.BackgroundImage = pbCorreoDiferente.BackgroundImage
        End If

        'VALIDAMOS QUE LOS EMAILS INGRESADOS SEAN IGUALES PARA PODER CONTINUAR
        If Not eMail.Trim = Confirmacion.Trim Then
            ValidarGrabarDatos = False
            pbIguales.BackgroundImage = pbCorreoDiferente.BackgroundImage
        End If

        ' Reached after the mismatch check. Equal and non-empty is the only case that shows the
        ' equal icon; both empty falls to the different icon and False.
        If eMail.Trim = Confirmacion.Trim Then
            If eMail.Trim.Length > 0 And Confirmacion.Trim.Length > 0 Then
                pbIguales.BackgroundImage = pbCorreoIgual.BackgroundImage
            Else
                pbIguales.BackgroundImage = pbCorreoDiferente.BackgroundImage
                ValidarGrabarDatos = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Same rules as ValidarGrabarDatos, without icons, but with a message when both emails are
    ''' filled and differ. Called from Leave, so it runs once per field exit rather than per
    ''' keystroke.
    ''' </summary>
    Private Function VerificarCamposLlenos() As Boolean
        VerificarCamposLlenos = True
        Dim Nombre As String = ""
        Dim RazonSocial As String = ""
        Dim Celular As String = ""
        Dim TelFijo As String = ""
        Dim eMail As String = ""
        Dim Confirmacion As String = ""

        If tbNombre.Text.Trim.Length > 0 Then
            Nombre = tbNombre.Text.Trim
        End If
        If tbRazonSocial.Text.Trim.Length > 0 Then
            RazonSocial = tbRazonSocial.Text.Trim
        End If
        If tbCelular.Text.Trim.Length > 0 Then
            Celular = tbCelular.Text.Trim
        End If
        If tbTelefonoFijo.Text.Trim.Length > 0 Then
            TelFijo = tbTelefonoFijo.Text.Trim
        End If
        If tbCorreoElectronico.Text.Trim.Length > 0 Then
            eMail = tbCorreoElectronico.Text.Trim
        End If
        If tbConfirmarCorreo.Text.Trim.Length > 0 Then
            Confirmacion = tbConfirmarCorreo.Text.Trim
        End If

        'VALIDAMOS QUE SÓLO UNO DE LOS DOS (NOMBRE/RAZON SOCIAL) DE ESTE CAMPO ESTE LLENO
        If Nombre.Trim.Length = 0 And RazonSocial.Trim.Length = 0 Then
            VerificarCamposLlenos = False
        End If

        'VALIDAMOS SI EXISTE UN TELEFONO AL QUE SE PUEDA CONTACTAR AL DISTRIBUIDOR O CLIENTE
        If Celular.Trim.Length = 0 And TelFijo.Trim.Length = 0 Then
            VerificarCamposLlenos = False
        End If

        'VALIDAMOS QUE EL EMAIL INGRESADO SEA VALIDO
        If eMail.Trim.Length = 0 Or Confirmacion.Trim.Length = 0 Then
            ' Either email being empty fails here. ValidarGrabarDatos checks both-empty first, but
            ' its later equality test reaches the same verdict.
            VerificarCamposLlenos = False
        ElseIf eMail.Trim.Length > 0 And Confirmacion.Trim.Length > 0 Then
            If Not eMail.Trim = Confirmacion.Trim Then
                MsgBox("Las direcciones de correo electronico no son iguales. Verifique.", MsgBoxStyle.Exclamation, "ERROR DE CUENTAS DE CORREO")
                VerificarCamposLlenos = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Used by LICDEF. MuestraLaInformacionRecopilada later sets only Enabled, so a button hidden
    ''' here stays hidden.
    ''' </summary>
    Private Sub MostrarBotonLicenciaDefinitiva(ByVal Mostrar As Boolean)
        btnLicenciaDefinitiva.Enabled = Mostrar
        btnLicenciaDefinitiva.TabStop = Mostrar
        btnLicenciaDefinitiva.Visible = Mostrar
    End Sub

    ''' <summary>
    ''' Entry point the host calls after setting the properties. It copies the product number into
    ''' both tabs, hides the customer number and picks the starting tab. An empty number starts on
    ''' personal data with every action disabled, and a 23-character number removes that tab and
    ''' opens the definitive tab. Lengths other than 0 and 23 keep all tabs in their designer state.
    ''' </summary>
    Public Sub MuestraLaInformacionRecopilada()
        'VERIFICAMOS EL ESTADO DEL NUMERO DE PRODUCTO IN
        tbNumeroDeProducto.Text = NDP.ToString.Trim
        tbLicenciaDefinitiva.Text = NDP.ToString.Trim
        lblCliente.Visible = False
        tbCliente.Visible = False

        If NDP.Trim.Length > 0 Then
            If NDP.Trim.Length = 23 Then
                'EL USUARIO YA TIENE UN NUMERO DE PRODUCTO REGISTRADO E IMPORTADO SÓLO QUE LA LICENCIA NO HA SIDO VALIDADA
                TabControl1.TabPages.Remove(tpDatosPersonales)
                ' After the Remove the indexes shift: 0 is now the trial tab, disabled, and 1 the
                ' definitive tab, enabled.
                TabControl1.TabPages(0).Enabled = False
                TabControl1.TabPages(1).Enabled = True
                TabControl1.SelectedTab = tpLicenciaDefinitiva
            End If
        Else
            'EL USUARIO NO CUENTA CON UN NUMERO DE SERIE Y ES LA PRIMERA VEZ QUE CORRE LA APLICACION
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

        'EL CLIENTE NO TIENE UNA LICENCIA DE USO SÓLO LA VERSION DE DEMOSTRACION
        'SABEMOS QUE CLIENTE SOLICITÓ UNA LICENCIA DEFINITIVA POR lo tanto
        'sólo debemos validar su pago y asiganrle sus archivos cfg y bola.cfg
        If pLicenciaDefinitiva Then
            ' In definitive mode the number can be neither edited nor revalidated; otherwise
            ' Validar is available whenever a number exists.
            tbNumeroDeProducto.Enabled = False
            tbNumeroDeProducto.ReadOnly = True
            tbNumeroDeProducto.TabStop = False
            btnValidar.Enabled = False
        Else
            btnValidar.Enabled = IIf(Len(NDP.ToString.Trim) = 0, False, True)
        End If

        ' SRV > "" and PTO > "" test for non-empty text. IIf evaluates both branches, which is
        ' harmless here because both are plain strings.
        tbServidor.Text = IIf(SRV > "", SRV.ToString.Trim, "")
        tbInstancia.Text = IIf(Len(INS.ToString.Trim) > 0, INS.ToString.Trim, "")
        tbPuerto.Text = IIf(PTO > "", PTO.ToString.Trim, "")
        tbBaseDeDatos.Text = IIf(Len(BDD.ToString.Trim) > 0, BDD.ToString.Trim, "")
        ' The name box is editable only when a product number exists and no database name was
        ' supplied. NDP present with BDD empty enables it; NDP present with BDD FARMACIASX locks
        ' it.
        tbBaseDeDatos.Enabled = IIf(Len(NDP.ToString.Trim) = 0, False, IIf(Len(BDD.ToString.Trim) = 0, True, False))

        'SI NO SE HA DESCARGADO EL ARCHIVO CFG O BOLA.CFG
        If pLicenciaDefinitiva Then
            ' Aceptar is always disabled here; tbBaseDeDatos_TextChanged or btnSiguienteDP_Click
            ' enable it later.
            btnLicenciaDefinitiva.Enabled = True
            btnAceptar.Enabled = False
        Else
            btnLicenciaDefinitiva.Enabled = False
            btnAceptar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns through NoIdFD what clsWinWrapper.GetInformations reports for the home drive's root.
    ''' Mid keeps the first two characters of HOMEDRIVE, so C: gives C:\ and an unset variable gives
    ''' just \.
    ''' </summary>
    Private Sub NumDeSerieDD(ByRef NoIdFD As Object)
        Dim NoId As Object = Nothing
        Dim Api As New clsProcGenerales.clsWinWrapper
        Dim Drive As Object = Mid(Environ("HOMEDRIVE"), 1, 2) & "\"
        NoIdFD = clsProcGenerales.clsWinWrapper.GetInformations(Drive)
    End Sub

    ''' <summary>
    ''' Validates the product number at the vendor. Only when sp_ValidaNumeroDeProductoAVI7 answers
    ''' "OK" does it read the assigned server, instance, port, their L counterparts and the customer
    ''' number. The target fields are cleared and the actions disabled first, so a failure leaves
    ''' them empty and disabled. Exceptions from Fill are not caught here and reach the calling
    ''' handler.
    ''' </summary>
    Private Sub btnValidarClick()
        Dim oDS As New DataSet
        Dim MSG As String = ""
        Dim oEncDec As New clsProcGenerales.clsEncDec
        Dim oSyraLor As New clsProcGenerales.clsSyraLor
        Dim CC As String = oSyraLor.GetCCG3S()
        Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
        Dim CnBELTAVEL As String = ""

        CnBELTAVEL = oEncDec.DCMP(CC)
        oEncDec.DFZ(CnBELTAVEL, PSW)

        tbServidor.Text = ""
        tbInstancia.Text = ""
        tbPuerto.Text = ""
        tbServidorL.Text = ""
        tbInstanciaL.Text = ""
        tbPuertoL.Text = ""
        tbBaseDeDatos.Enabled = False
        btnLicenciaDefinitiva.Enabled = False
        btnAceptar.Enabled = False

        Using oCnx As New OleDb.OleDbConnection(CnBELTAVEL)
            Dim oDAP As New OleDb.OleDbDataAdapter
            Dim oCmd As OleDb.OleDbCommand
            oCmd = New OleDb.OleDbCommand
            oCmd.Connection = oCnx
            oCmd.CommandTimeout = 60
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "sp_ValidaNumeroDeProductoAVI7"
            oCmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)
            oDAP.SelectCommand = oCmd
            ' Fill opens and closes the connection itself, which is why no explicit Open appears.
            oDAP.Fill(oDS, "Validacion")
        End Using

        If oDS.Tables.Contains("Validacion") Then
            If oDS.Tables("Validacion").Rows.Count > 0 Then
                If oDS.Tables("Validacion").Rows(0)("Resultado").ToString.Trim = "OK" Then
                    'SE OBTIENE EL SERVIDOR E INSTANCIA
                    oDS = New DataSet
                    Using oCnx As New OleDb.OleDbConnection(CnBELTAVEL)
                        Dim oDAP As New OleDb.OleDbDataAdapter
                        Dim oCmd As OleDb.OleDbCommand
                        oCmd = New OleDb.OleDbCommand
                        oCmd.Connection = oCnx
                        oCmd.CommandTimeout = 60
                        oCmd.CommandType = CommandType.StoredProcedure
                        oCmd.CommandText = "sp_ObtieneServidorInstanciaYPuertoAVI7"
                        oCmd.Parameters.AddWithValue("@NumDeProducto", tbNumeroDeProducto.Text.Trim)
                        oDAP.SelectCommand = oCmd
                        oDAP.Fill(oDS, "SIP")
                    End Using

                    If oDS.Tables.Contains("SIP") Then
                        If oDS.Tables("SIP").Rows.Count > 0 Then
                            If oDS.Tables("SIP").Rows(0)("Resultado").ToString.Trim = "OK" Then
                                ' MSG is filled only here, so every earlier failure message
                                ' carries no text from the server.
                                MSG = oDS.Tables("SIP").Rows(0)("Mensaje").ToString.Trim
                                tbServidor.Text = oDS.Tables("SIP").Rows(0)("Servidor").ToString.Trim
                                tbInstancia.Text = oDS.Tables("SIP").Rows(0)("Instancia").ToString.Trim
                                tbPuerto.Text = oDS.Tables("SIP").Rows(0)("Puerto").ToString.Trim
                                tbServidorL.Text = oDS.Tables("SIP").Rows(0)("ServidorL").ToString.Trim
                                tbInstanciaL.Text = oDS.Tables("SIP").Rows(0)("InstanciaL").ToString.Trim
                                tbPuertoL.Text = oDS.Tables("SIP").Rows(0)("PuertoL").ToString.Trim

                                ' Stores the customer number for GeneraArchivoLlaveDeDemostracion
                                ' and btnSiguienteDP_Click; a non-numeric value makes CInt throw.
                                Cliente = CInt(oDS.Tables("SIP").Rows(0)("Cliente").ToString.Trim)

                                ' On success the number is locked and the database name becomes
                                ' editable; Aceptar then waits on tbBaseDeDatos_TextChanged.
                                tbNumeroDeProducto.Enabled = False
                                btnValidar.Enabled = False

                                tbBaseDeDatos.Enabled = True

                                btnLicenciaDefinitiva.Enabled = False
                                btnAceptar.Enabled = False

                                ' DoEvents lets the new enabled states take effect before focus
                                ' moves to the name box.
                                Application.DoEvents()
                                tbBaseDeDatos.Select()
                                tbBaseDeDatos.Focus()
                            Else
                                MsgBox("Error en la validación del número de producto. " & MSG)
                                tbNumeroDeProducto.Focus()
                            End If
                        Else
                            MsgBox("Error en la validación del número de producto. " & MSG)
                        End If
                    Else
                        MsgBox("Error en la validación del número de producto. " & MSG)
                    End If

                Else
                    MsgBox("Error en la validación del número de producto. " & MSG)
                End If
            Else
                MsgBox("Error en la validación del número de producto. " & MSG)
            End If
        Else
            MsgBox("Error en la validación del número de producto. " & MSG)
        End If
    End Sub

End Class
