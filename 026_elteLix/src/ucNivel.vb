Imports clsAVI7N
Imports clsProcGenerales
Public Class ucNivel

    ''' <summary>
    ''' Signals that the current operation is finished. It is raised after a successful add, update
    ''' or delete, and when Aceptar is pressed in view mode (8).
    ''' </summary>
    Event CerrarElControl()

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pUsuario As String = ""
    ''' <summary>
    ''' Code of the level to load in modes 3, 8 and 4. InicializarControl converts it with CStr and
    ''' puts it into tbNivel.
    ''' </summary>
    Private pNivel = Nothing
    ''' <summary>
    ''' Operating mode read by btnAceptarClick and InicializarControl: 0 looks a level up by code, 2
    ''' adds, 3 modifies, 8 views and 4 deletes. Any other value makes Aceptar do nothing.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0

    Private oMantNiveles As New clsGARLERA7N.clsMantNiveles
    Private oProcGrales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Reader from the last lookup. MoverDatosRsAFormulario takes only its first row.
    ''' </summary>
    Dim rsNIVELs As OleDb.OleDbDataReader = Nothing

    ''' <summary>
    ''' The server and database names are passed unchanged to every clsMantNiveles call. Like the
    ''' other write-only properties, they must be set before InicializarControl runs.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property
    Public WriteOnly Property Nivel() As Object
        Set(ByVal Value As Object)
            pNivel = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this alone changes no controls; InicializarControl applies it. btnBorrarClick also
    ''' writes it through this setter.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub tbDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescripcion.GotFocus
        ' A yellow background marks the field that has focus, and the LostFocus handlers restore
        ' SystemColors.Control.
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbNivel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNivel.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub
    Private Sub tbNivel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbNivel.KeyPress
        ' The character is upper-cased before its code is taken, which matches the field's
        ' upper-case CharacterCasing.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        ' Enter (13) acts like pressing Aceptar, so a code can be typed and looked up without the
        ' mouse.
        If KeyAscii = 13 Then
            btnAceptarClick()
        Else
            KeyAscii = oProcGrales.SoloLetrasYNumeros(KeyAscii, False, False, False, False)
            ' SoloLetrasYNumeros returns 0 for a rejected key, and setting Handled keeps that
            ' character out of the box.
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub tbNivel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbNivel.KeyDown
        Dim KeyCode As Short = e.KeyCode
    End Sub

    Private Sub tbDescripcion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescripcion.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control)
    End Sub
    Private Sub tbNivel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNivel.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control)
    End Sub

    Private Sub btnAceptarClick()
        ' Mode 0 is the lookup. A blank code is refused with a message, and a code that returns no
        ' rows leaves the form unchanged. A match fills the form and locks both fields.
        If pProcesoDeOperacion = 0 Then
            If tbNivel.Text.Trim.Length > 0 Then
                'intentar traer los datos del nivel
                rsNIVELs = oMantNiveles.DatosNivel(pBaseDeDatos, pServidor, tbNivel.Text.Trim)
                If rsNIVELs.HasRows = True Then
                    'Como se encontro el registro, vamos a moverlo al formulario
                    MoverDatosRsAFormulario(rsNIVELs)
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    tbNivel.Focus()
                End If
                rsNIVELs.Close()
            Else
                MsgBox("Debe digitar un código de NIVEL", MsgBoxStyle.Exclamation, "CÓDIGO DE NIVEL")
                tbNivel.Focus()
            End If
        Else
            ' The save paths raise CerrarElControl only when the save function returns more than
            ' 0, meaning the server answered OK. On a failure the control stays open with the
            ' typed data, so the user can try again.
            If pProcesoDeOperacion = 2 Then 'agregar
                If ValidarInformacionIntroducida() = True Then
                    If GrabarRegistro() > 0 Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            Else
                If pProcesoDeOperacion = 3 Then 'modificacion
                    If ValidarInformacionIntroducida() = True Then
                        If RegrabarRegistro() > 0 Then
                            RaiseEvent CerrarElControl()
                        End If
                    End If
                Else
                    If pProcesoDeOperacion = 8 Then 'consulta
                        RaiseEvent CerrarElControl()
                    Else
                        If pProcesoDeOperacion = 4 Then 'borrar
                            btnBorrarClick()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub btnBorrarClick()
        ' MsgBox returns 6 for Yes. DefaultButton2 makes No the default, so pressing Enter alone
        ' does not delete.
        If CStr(MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
                               "Esto podría llevarse algo de tiempo" & vbCrLf &
                               "desea continuar con la operación...?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO")) = 6 Then
            Dim lResultado As Long
            ' Sets mode 4 through the property before the delete request is sent.
            ProcesoDeOperacion = 4
            lResultado = BorrarRegistro()
            If lResultado = &H80040E14 Then 'No es posible borrar este registro
                MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                ControlesEnOperacion()
                ProcesoDeOperacion = 0
            ElseIf lResultado = 0 Then
                MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                RaiseEvent CerrarElControl()
            Else
                MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Add mode (2) leaves the code editable. Modify mode (3) locks it, because the code on screen
    ''' is what RegrabarNivel receives to pick the record. Other modes leave the code field as it
    ''' is, and the description is always enabled.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        If pProcesoDeOperacion = 2 Then
            tbNivel.Enabled = True
        Else
            If pProcesoDeOperacion = 3 Then
                tbNivel.Enabled = False
            End If
        End If
        tbDescripcion.Enabled = True
    End Sub
    ''' <summary>
    ''' Used for view and delete modes, so the loaded record cannot be edited.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbNivel.Enabled = False
        tbDescripcion.Enabled = False
    End Sub

    Private Sub ControlesEnOperacion()
        tbNivel.Enabled = False
        tbDescripcion.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets to the lookup state: every field is cleared and only the code is editable.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbNivel.Enabled = True
        tbNivel.Text = ""
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub
    ''' <summary>
    ''' Must be called after the properties are set. For modes 3, 8 and 4 it loads pNivel through
    ''' the lookup branch of btnAceptarClick and then applies the mode's control states.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()
        If Not (pProcesoDeOperacion = 0) Then
            If pProcesoDeOperacion = 2 Then 'agregar
                ControlesAgregaModifica()
                tbNivel.Text = "" 'este campo se deja vacio para autoincremento
                tbDescripcion.Focus()
            ElseIf pProcesoDeOperacion = 3 Then
                ' The mode drops to 0 so btnAceptarClick runs the lookup instead of saving, and is
                ' then restored to 3. Without this, loading would validate the just-cleared
                ' description and show a "Debe especificar una descripción" message.
                Me.tbNivel.Text = CStr(pNivel)
                pProcesoDeOperacion = 0
                'Llamar a la busqueda del nivel
                btnAceptarClick()
                'Inicializar el proceso de operacion
                pProcesoDeOperacion = 3
                'Desactivar los controles segun la operación.
                ControlesAgregaModifica()
            ElseIf pProcesoDeOperacion = 8 Then 'Consultar registro
                ' Same lookup step as mode 3. Left at 8, the call would raise CerrarElControl at
                ' once.
                Me.tbNivel.Text = CStr(pNivel)
                pProcesoDeOperacion = 0
                'Llamar a la busqueda del nivel
                btnAceptarClick()
                'Inicializar el proceso de operacion
                pProcesoDeOperacion = 8
                'Desactivar los controles segun la operación.
                ControlesBorrar()
            ElseIf pProcesoDeOperacion = 4 Then
                ' Same lookup step as mode 3. Left at 4, the call would go straight to the delete
                ' confirmation.
                Me.tbNivel.Text = CStr(pNivel)
                pProcesoDeOperacion = 0
                'Llamar a la busqueda del nivel
                btnAceptarClick()
                'Inicializar el proceso de operacion
                pProcesoDeOperacion = 4
                'Desactivar los controles segun la operación.
                ControlesBorrar()
            End If
        End If
    End Sub
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDb.OleDbDataReader)
        ' Only the first row is read, and btnAceptarClick calls this only after HasRows is True.
        rsData.Read()
        tbDescripcion.Text = Trim(rsData("Descripcion").ToString.Trim)
        If Not (IsDBNull(rsData("Usuario"))) Then
            tbUsuario.Text = CStr(rsData("Usuario"))
        Else
            tbUsuario.Text = ""
        End If
        ' A NULL user or date shows as an empty box. A date is shown as a two-digit day, a
        ' two-digit month and a four-digit year, separated by slashes.
        If Not (IsDBNull(rsData("Fecha de actualizacion"))) Then
            tbFecha.Text = Format$(CDate(rsData("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 only when the first row's Resultado column equals OK. No rows, or any other value,
    ''' gives 1.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim lResultado As Integer = 0
        Dim rsERRORs As OleDb.OleDbDataReader = Nothing
        rsERRORs = oMantNiveles.BorrarNivel(pBaseDeDatos, pServidor, tbNivel.Text)
        If rsERRORs.HasRows = True Then
            rsERRORs.Read()
            If rsERRORs("Resultado") = "OK" Then
                lResultado = 0
            Else
                lResultado = 1
            End If
        Else
            lResultado = 1
        End If
        rsERRORs.Close()
        Return lResultado
    End Function
    ''' <summary>
    ''' Returns 1 and shows the saved code when the server answers OK. For no rows or a non-OK
    ''' result it shows the same error message and returns 0. pUsuario is passed along with the
    ''' trimmed code and description.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim lResultado As Integer = 0
        Dim rsERRORs As OleDb.OleDbDataReader = Nothing
        rsERRORs = oMantNiveles.GrabarNivel(pBaseDeDatos, pServidor, tbNivel.Text.Trim, tbDescripcion.Text.Trim, pUsuario)
        If rsERRORs.HasRows = True Then
            rsERRORs.Read()
            If rsERRORs("Resultado") = "OK" Then
                MsgBox("El registro se grabo con el numero " & Me.tbNivel.Text.Trim, MsgBoxStyle.Information, "REGISTRO GRABADO")
                lResultado = 1
            Else
                'Debe marcar error al grabar
                MsgBox("Ha ocurrido un error al grabar la nivel. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR nivel")
            End If
        Else
            'Debe marcar error al grabar
            MsgBox("Ha ocurrido un error al grabar la nivel. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR nivel")
        End If
        rsERRORs.Close()
        Return lResultado
    End Function
    ''' <summary>
    ''' Same protocol as GrabarRegistro: 1 on OK and 0 otherwise, with a message shown either way.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim lResultado As Integer = 0
        Dim rsERRORs As OleDb.OleDbDataReader = Nothing
        rsERRORs = oMantNiveles.RegrabarNivel(pBaseDeDatos, pServidor, tbNivel.Text.Trim, tbDescripcion.Text.Trim, pUsuario)
        If rsERRORs.HasRows = True Then
            rsERRORs.Read()
            If rsERRORs("Resultado") = "OK" Then
                lResultado = 1
                MsgBox("El registro [" & Me.tbNivel.Text.Trim & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                'Debe marcar error al regrabar
                MsgBox("Ha ocurrido un error al actualizar el nivel. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR NIVEL")
            End If
        Else
            'Debe marcar error al regrabar
            MsgBox("Ha ocurrido un error al actualizar el nivel. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR NIVEL")
        End If
        rsERRORs.Close()
        Return lResultado
    End Function

    ''' <summary>
    ''' The checks stop at the first missing field, so only one message appears. Both the code and
    ''' the description must be non-blank after trimming.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim lResultado As Boolean = True
        'Vamos a validar que exista informacion en los casos en donde fuera necesario
        'Nivel
        If Me.tbNivel.Text.Trim.Length = 0 Then
            MsgBox("Debe especificar un nivel", MsgBoxStyle.Exclamation, "NIVEL")
            lResultado = False
        End If
        'Descripcion
        If lResultado <> False Then
            If Me.tbDescripcion.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar una descripción", MsgBoxStyle.Exclamation, "DESCRIPCION DE NIVEL DE ESCALAFON")
                lResultado = False
            End If
        End If
        Return lResultado
    End Function
End Class
