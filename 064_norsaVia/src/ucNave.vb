Imports System.Data.OleDb

''' <summary>
''' Edits a single bay record in one of several modes picked by ProcesoDeOperacion: 0 look up, 2
''' add, 3 modify, 4 delete, 5 view only. The host sets the write-only properties, calls
''' InicializarControl, and then waits for CerrarElControl.
''' </summary>
Public Class ucNave
#Region "INICIO"
    ''' <summary>
    ''' Raised after an add, modify or delete that reports success, and when the Aceptar button is
    ''' pressed in mode 5; a failed or cancelled operation leaves the control open.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' The write-only properties only store values in fields and have no other effect. Nothing is
    ''' read until InicializarControl or the Aceptar button runs, so the host must set every
    ''' property before calling InicializarControl.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario As String
        Set(ByVal Value As String)
            pNombreDeUsuario = Value
        End Set
    End Property
    Public WriteOnly Property Registro As Integer
        Set(ByVal Value As Integer)
            pRegistro = Value
        End Set
    End Property
    ''' <summary>
    ''' The values that matter are 0, 2, 3, 4 and 5. Any other value leaves the fields cleared and
    ''' disabled, and makes the Aceptar button do nothing.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
#End Region
#Region "VARIABLES"
    Private pCargando As Boolean = True
    Private pServidor As String = Nothing                       '--Nombre del Servidor
    Private pBaseDeDatos As String = Nothing                    '--Nombre de la Base de Datos
    Private pAlmacen As Integer = 0                             '--Código del Almacen
    Private pAlmacenNombre As String = Nothing                  '--Descripcion del Almacen
    Private pNombreDeUsuario As String = Nothing     '--Codigo del Usuario
    Private pRegistro As Integer = 0    '--Codigo del Registro que se va a consultar
    Private pProcesoDeOperacion As Integer = 0 '--Define que tipo de interface debe desplegarse

#End Region

#Region "CONTROLES"
    ''' <summary>
    ''' Shows "Si" or "No" beside the checkbox, so the record's active state can be read as text.
    ''' </summary>
    Private Sub chbActivo_CheckedChanged(sender As Object, e As EventArgs) Handles chbActivo.CheckedChanged
        If chbActivo.Checked = True Then
            chbActivo.Text = "Si"
        Else
            chbActivo.Text = "No"
        End If
    End Sub

    ''' <summary>
    ''' The click logic lives in btnAceptarClick so that InicializarControl can call the same lookup
    ''' without a real click.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Call btnAceptarClick()
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim ovideotutorial As New clsVideoTutorial.clsVideoTutorial
        ovideotutorial.Video = "https://www.youtube.com/watch?v=qGhDTfTojUw"
        ovideotutorial.VideoTutorial()
    End Sub
#End Region
#Region "METODOS LOCALES"
    ''' <summary>
    ''' One handler serves both editable text boxes. It uses late binding on sender, and any failure
    ''' is swallowed so that a focus change can never raise an error.
    ''' </summary>
    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbUbicacion.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Puts the cursor in the description box when the control first loads.
    ''' </summary>
    Private Sub ucOferta_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            tbDescripcion.Select()
            tbDescripcion.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the background to the normal window colour, undoing the yellow set when the box got
    ''' focus.
    ''' </summary>
    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbUbicacion.LostFocus
        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "METODOS LOCALES1A"
    ''' <summary>
    ''' Routes the Aceptar press by mode. Mode 0 loads the bay whose number is in tbIdNave. Modes 2
    ''' and 3 validate the input and then save. Mode 4 deletes. Mode 5 closes at once.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rsRegistro As OleDbDataReader = Nothing

        If pProcesoDeOperacion = 0 Then
            ' The text is converted to a number for this comparison; empty or non-numeric text,
            ' zero or a negative value gets the "type a code" message instead of a lookup.
            If IsNumeric(tbIdNave.Text) AndAlso tbIdNave.Text > 0 Then
                rsRegistro = oMantAnaqueles.ConsultaDatosNave(pBaseDeDatos, pServidor, tbIdNave.Text)
                ' HasRows tells whether the bay exists, and MoverDatosRsAFormulario then reads the
                ' first row.
                If rsRegistro.HasRows = True Then
                    Call MoverDatosRsAFormulario(rsRegistro)
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "REGISTRO NO ENCONTRADO")
                    tbIdNave.Focus()
                End If
                rsRegistro.Close()
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CÓDIGO DE DOCUMENTO")
                tbIdNave.Focus()
            End If
        ElseIf pProcesoDeOperacion = 2 Then                         '--Agregar
            If Me.ValidarInformacionIntroducida() = True Then
                If Me.GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then                         '--Modificar
            If Me.ValidarInformacionIntroducida() = True Then
                If Me.RegrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 4 Then                         '--Borrar
            ' BorrarRegistro asks for confirmation itself, so answering No returns 0 and the
            ' control stays open.
            If Me.BorrarRegistro() > 0 Then
                RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = 5 Then                         '--Cancelar Proceso
            RaiseEvent CerrarElControl()
        End If

    End Sub

#End Region

#Region "CONTROLES"
    ''' <summary>
    ''' Prepares a blank record. The warehouse boxes are filled separately by InicializarControl.
    ''' </summary>
    Private Sub ControlesAgrega() 'Tipo = 2
        tbDescripcion.Enabled = True
        tbDescripcion.Text = ""
        tbUbicacion.Enabled = True
        tbUbicacion.Text = ""

        ' A new bay always starts active, and the user cannot change that while adding.
        chbActivo.Enabled = False
        chbActivo.Checked = True
    End Sub

    ''' <summary>
    ''' Only the text boxes are unlocked. The checkbox is left enabled, so the active flag can also
    ''' be changed during a modify.
    ''' </summary>
    Private Sub ControlesModifica() 'Tipo = 3
        tbDescripcion.Enabled = True
        tbUbicacion.Enabled = True
    End Sub

    ''' <summary>
    ''' Used for both delete and view, so the loaded values can be seen but not edited.
    ''' </summary>
    Private Sub ControlesConsultaBorra()
        tbDescripcion.Enabled = False
        tbUbicacion.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs before every mode is set up, so no text left over from an earlier use of the control
    ''' carries into the new mode.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbDescripcion.Enabled = False
        tbDescripcion.Text = Nothing
        tbUbicacion.Enabled = False
        tbUbicacion.Text = Nothing
    End Sub

#End Region

#Region "METODOS"

    ''' <summary>
    ''' In mode 2, AlmacenNombre must be set beforehand, because it is trimmed here.
    ''' </summary>
    Public Sub InicializarControl()

        ' Only an add takes the warehouse from the properties. The other modes take it from the
        ' record that is read.
        If pProcesoDeOperacion = 2 Then
            tbAlmacen.Text = pAlmacen
            tbAlmacenNombre.Text = pAlmacenNombre.Trim
        End If

        Call ControlesInicioOperacion()

        If pProcesoDeOperacion = 0 Then                             '--No Ejecuta una operacion
            Exit Sub
        ElseIf pProcesoDeOperacion = 2 Then                         '--Agregar
            Call ControlesAgrega()
            tbIdNave.Text = 0
            tbDescripcion.Select()
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = 3 Then                         '--Modificar
            ' For example, with Registro 17 and mode 3, tbIdNave becomes "17" and the mode is
            ' switched to 0 for a moment. btnAceptarClick then loads bay 17, the text boxes are
            ' unlocked, and mode 3 is restored. The next Aceptar press then saves instead of
            ' looking the record up again.
            tbIdNave.Text = pRegistro
            pProcesoDeOperacion = 0
            Call btnAceptarClick()
            Call ControlesModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 4 Then                         '--Borrar
            tbIdNave.Text = pRegistro
            pProcesoDeOperacion = 0
            Call btnAceptarClick()
            Call ControlesConsultaBorra()
            pProcesoDeOperacion = 4
        ElseIf pProcesoDeOperacion = 5 Then                         '--Consulta
            tbIdNave.Text = pRegistro
            pProcesoDeOperacion = 0
            Call btnAceptarClick()
            Call ControlesConsultaBorra()
            pProcesoDeOperacion = 5
        End If


    End Sub

    ''' <summary>
    ''' Expects a reader that has at least one row and reads only the first one. The warehouse
    ''' columns replace whatever the boxes held before.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)
        rsData.Read()
        tbAlmacen.Text = rsData("Almacen")
        tbAlmacenNombre.Text = rsData("Nombre").ToString.Trim
        tbIdNave.Text = rsData("IdNave")
        tbDescripcion.Text = rsData("NaveDescripcion").ToString.Trim
        tbUbicacion.Text = rsData("NaveUbicacion").ToString.Trim
        chbActivo.Checked = rsData("NaveActivo")
    End Sub

    ''' <summary>
    ''' Returns 1 only when the user confirms and the first row's Resultado is "OK". Otherwise it
    ''' returns 0.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim nResult As Integer = 0
        Dim rsData As OleDbDataReader = Nothing
        Dim nCodigo As Integer = 0


        ' A number box that is not numeric leaves nCodigo at 0, so no confirmation is shown and
        ' nothing is deleted.
        If IsNumeric(tbIdNave.Text) = True Then
            nCodigo = tbIdNave.Text
        End If

        If nCodigo > 0 Then
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Esta a punto de borrar el registro [" & nCodigo.ToString.Trim & "]. Desea continuar con la operacion.?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "BORRAR NAVE") = vbYes Then
                rsData = oMantAnaqueles.BorrarDatosNave(pBaseDeDatos, pServidor, nCodigo)
                If rsData.HasRows = True Then
                    rsData.Read()
                    If rsData("Resultado") = "OK" Then
                        MsgBox("El registro ha sido borrado correctamente.", MsgBoxStyle.OkOnly, "BORRADO COMPLETO")
                        nResult = 1
                    Else
                        nResult = 0
                    End If
                Else
                    nResult = 0
                End If
                rsData.Close()
            End If
        End If
        Return nResult
    End Function

    ''' <summary>
    ''' Returns the new key taken from the Llave column when Resultado is "OK". It returns 0 on any
    ''' failure, and the caller reads 0 as failure.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim rsData As OleDbDataReader = Nothing
        Dim nResult As Integer = 0
        Dim Descripcion As String = Nothing
        Dim Ubicacion As Object = Nothing


        Descripcion = tbDescripcion.Text.Trim
        ' A blank location is passed as Nothing, not as an empty string.
        If tbUbicacion.Text.Trim.Length > 0 Then
            Ubicacion = tbUbicacion.Text.Trim
        End If


        rsData = oMantAnaqueles.GrabarDatosNave(pBaseDeDatos, pServidor, pAlmacen, Descripcion, Ubicacion)

        If rsData.HasRows = True Then
            rsData.Read()
            If rsData("Resultado") = "OK" Then
                nResult = rsData("Llave")
                ' Writes the new key into the number box, so the saved record's number is shown on
                ' screen.
                tbIdNave.Text = nResult
                MsgBox("El registro se grabo con el numero " & nResult, MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al grabar la oferta. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR OFERTA")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar la oferta. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR OFERTA")
        End If
        rsData.Close()

        Return nResult
    End Function

    ''' <summary>
    ''' The warehouse and bay numbers are read back from the boxes that the initial lookup filled.
    ''' Non-numeric text becomes 0.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim rsData As OleDbDataReader = Nothing
        Dim nAlmacen As Integer = 0
        Dim nIdNave As Integer = 0
        Dim sDescripcion As String = Nothing
        Dim oUbicacion As Object = Nothing
        Dim bActivo As Boolean = True
        Dim nResult As Integer = 0


        If IsNumeric(tbAlmacen.Text) = True Then
            nAlmacen = tbAlmacen.Text
        End If
        If IsNumeric(tbIdNave.Text) = True Then
            nIdNave = tbIdNave.Text
        End If
        sDescripcion = tbDescripcion.Text.Trim
        ' Unlike GrabarRegistro, this always passes a string, so a cleared location is sent as an
        ' empty string.
        oUbicacion = tbUbicacion.Text.Trim
        If chbActivo.Checked = True Then
            bActivo = True
        Else
            bActivo = False
        End If


        rsData = oMantAnaqueles.RegrabarDatosNave(pBaseDeDatos, pServidor, nAlmacen, nIdNave, sDescripcion, oUbicacion, bActivo)

        If rsData.HasRows = True Then
            rsData.Read()
            If rsData("Resultado") = "OK" Then              '--Sin problema
                nResult = nIdNave
                MsgBox("El registro [" & nIdNave & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar la base de datos. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR NAVE")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar la base de datos. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR NAVE")
        End If
        rsData.Close()


        ' Returns the bay number read from the box only when Resultado is "OK", otherwise 0.
        ' btnAceptarClick closes the control whenever that number is above zero.
        Return nResult
    End Function


    ''' <summary>
    ''' The description is the only required field; the location may be left blank. Empty or
    ''' whitespace-only text fails the check.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim lResult As Boolean = True

        If tbDescripcion.Text.Trim.Length = 0 Then
            MsgBox("Debe especificar la descripción de la nave", MsgBoxStyle.Exclamation, "NAVE")
            lResult = False
        End If

        Return lResult
    End Function

#End Region

End Class
