Public Class ucTipoDeMerma

    ''' <summary>
    ''' Raised when the panel's work is done: after a successful add or update, after a delete whose
    ''' result is 0, or when Aceptar is pressed in view mode.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' The server and database names are stored here and passed unchanged to every data call on
    ''' oMantTDM, so set them before InicializarControl.
    ''' </summary>
    Private pServidor As String = ""
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Private pBaseDeDatos As String = ""
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Private pNombreDeUsuario As String = ""
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Key of the record to load; InicializarControl copies it into tbClave for the modify, view
    ''' and delete modes.
    ''' </summary>
    Private pRegistro As String = 0
    Public WriteOnly Property Registro As String
        Set(value As String)
            pRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' Current mode, one of the constants below. It decides what btnAceptarClick does and which
    ''' fields InicializarControl enables, so set it before calling InicializarControl.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Private copies of the mode codes. Inside this class they take precedence over the module
    ''' constants of the same names, and they carry the same values.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7
    Private Const MascaraFechaAMD As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Each data call on oMantTDM returns an OleDbDataReader and only its first row is read; a
    ''' reader with no rows is treated as not found or failed.
    ''' </summary>
    Private oMantTDM As New clsALVIVIO.clsMantTiposDeMerma
    Private oProcGrales As New clsProcGenerales.clsProcGenerales

    Private rsDocumentos As OleDb.OleDbDataReader = Nothing

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        btnAceptarClick()

    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click

        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        oVideoTutorial.Video = "https://www.youtube.com/watch?v=d1xMWdR0U7A"
        oVideoTutorial.VideoTutorial()

    End Sub

    ''' <summary>
    ''' A focused text box turns yellow; the LostFocus handlers below restore the control colour.
    ''' </summary>
    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbClave.GotFocus

        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow, False)

    End Sub

    Private Sub tbNumero_GotFocus(sender As Object, e As EventArgs) Handles tbClave.GotFocus

        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow, False)

    End Sub

    ''' <summary>
    ''' Enter (code 13) acts as pressing Aceptar. Any other key is upper-cased, passed through
    ''' SoloLetrasYNumeros, and dropped when that returns 0.
    ''' </summary>
    Private Sub tbNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbClave.KeyPress

        Dim tecla As Short = Asc(UCase(e.KeyChar))

        If tecla = 13 Then

            btnAceptarClick()
            Exit Sub

        Else

            tecla = oProcGrales.SoloLetrasYNumeros(tecla, True, True, True, False)

            If tecla = 0 Then

                e.Handled = True

            End If

        End If

    End Sub

    Private Sub tbNumero_KeyDown(sender As Object, e As KeyEventArgs) Handles tbClave.KeyDown

        Dim pNumero As Keys = e.KeyCode

    End Sub

    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbClave.LostFocus

        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control, False)

    End Sub

    Private Sub tbNumero_LostFocus(sender As Object, e As EventArgs) Handles tbClave.LostFocus

        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control, False)

    End Sub

    ''' <summary>
    ''' Dispatches on pProcesoDeOperacion. EnEspera looks up the typed key. Add and modify validate,
    ''' then save, and close on success. View simply closes. Delete asks for confirmation.
    ''' </summary>
    Private Sub btnAceptarClick()

        If pProcesoDeOperacion = EnEspera Then

            ' This is a string comparison with the empty string, so any key that is not blank
            ' after trimming is searched.
            If tbClave.Text.Trim() > "" Then

                rsDocumentos = oMantTDM.ConsultaDatosTipoDeMerma(pBaseDeDatos, pServidor, tbClave.Text)

                ' On a hit the description is shown and every control is disabled; callers that
                ' need editing re-enable them afterwards.
                If rsDocumentos.HasRows Then
                    MoverDatosRsAFormulario(rsDocumentos)
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", vbOKOnly + vbExclamation, "REGISTRO NO ENCONTRADO")
                    tbClave.Focus()
                End If

                rsDocumentos.Close()

            Else

                MsgBox("Debe digitar un código de documento", vbOKOnly + vbExclamation, "CÓDIGO DE DOCUMENTO")
                tbClave.Focus()

            End If

        ElseIf pProcesoDeOperacion = AgregandoRegistro Then

            If ValidarInformacionIntroducida() Then

                ' GrabarRegistro shows its own success or error message and returns 1 only on
                ' success, so the panel stays open after a failure.
                If GrabarRegistro() > 0 Then

                    RaiseEvent CerrarElControl()

                End If

            End If

        ElseIf pProcesoDeOperacion = ModificandoRegistro Then

            If ValidarInformacionIntroducida() Then

                If RegrabarRegistro() > 0 Then

                    RaiseEvent CerrarElControl()

                End If

            End If

        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then

            RaiseEvent CerrarElControl()

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then

            btnBorrarClick()

        End If

    End Sub

    Private Sub btnBorrarClick()

        ' vbDefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
        If MsgBox("El registro será eliminado de la base de datos" + vbCrLf + vbCrLf + _
                  "Esto podría llevarse algo de tiempo" + vbCrLf + _
                  "desea continuar con la operación...?", vbQuestion + vbDefaultButton2 + vbYesNo, "BORRAR REGISTRO") = vbYes Then

            ProcesoDeOperacion = 4

            ' BorrarRegistro returns 0 when the database reports OK; the 0 branch confirms the
            ' delete and closes the panel.
            Select Case BorrarRegistro()

                Case 0

                    MsgBox("El registro ha sido borrado", vbOKOnly + vbInformation, "REGISTRO BORRADO")

                    RaiseEvent CerrarElControl()

                ' Here every control, Aceptar included, is disabled and the mode is reset to
                ' EnEspera, so the panel stays inert until InicializarControl runs again.
                Case -2147217900

                    MsgBox("El registro tiene relacion con otras tablas." + vbCrLf + _
                           "Debe borrar primero los registros relacionados", vbCritical + vbOKOnly, "BORRAR REGISTRO")

                    ControlesEnOperacion()

                    ProcesoDeOperacion = 0

                    Exit Sub

                ' Any other result only shows an error. The panel stays open in delete mode with
                ' Aceptar enabled, so the user can try again.
                Case Else

                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", vbCritical + vbOKOnly, "BORRAR REGISTRO")

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The key is editable only when adding. In modify mode it stays locked so the update is sent
    ''' for the key that was loaded.
    ''' </summary>
    Private Sub ControlesAgregaModifica()

        If pProcesoDeOperacion = AgregandoRegistro Then
            tbClave.Enabled = True
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            tbClave.Enabled = False
        End If

        tbDescripcion.Enabled = True

        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Used for view and delete. Both fields are read-only, but Aceptar stays enabled to close the
    ''' view or start the delete confirmation.
    ''' </summary>
    Private Sub ControlesBorrar()

        tbClave.Enabled = False
        tbDescripcion.Enabled = False

        btnAceptar.Enabled = True

    End Sub

    Private Sub ControlesEnOperacion()

        tbClave.Enabled = False
        tbDescripcion.Enabled = False

        btnAceptar.Enabled = False

    End Sub

    ''' <summary>
    ''' Resets to the search state: an empty, editable key and an empty, locked description.
    ''' </summary>
    Private Sub ControlesInicioOperacion()

        tbClave.Enabled = True
        tbClave.Text = ""

        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""

        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Entry point for the host after setting the properties. For modify, view and delete it loads
    ''' pRegistro into tbClave and briefly switches to EnEspera so btnAceptarClick performs the
    ''' lookup and fills the description. It then enables the fields for the mode and restores it.
    ''' The order matters: the lookup ends in ControlesEnOperacion, which disables everything, so
    ''' the mode-specific enabling must come after it.
    ''' </summary>
    Public Sub InicializarControl()

        ControlesInicioOperacion()

        If pProcesoDeOperacion = EnEspera Then
            Exit Sub
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then

            ControlesAgregaModifica()

            tbClave.Text = ""
            tbDescripcion.Focus()

        ElseIf pProcesoDeOperacion = ModificandoRegistro Then

            tbClave.Text = pRegistro
            ' If the key is not found a message appears, but the fields are still enabled below
            ' for the original mode.
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()

            pProcesoDeOperacion = ModificandoRegistro

            ControlesAgregaModifica()

        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then

            tbClave.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()

            ControlesBorrar()

            pProcesoDeOperacion = ConsultandoRegistro

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then

            tbClave.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()

            ControlesBorrar()

            pProcesoDeOperacion = BorrandoRegistro

        End If

    End Sub

    ''' <summary>
    ''' Only the first row is read, and its Descripcion is trimmed before display.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(rsData As OleDb.OleDbDataReader)

        rsData.Read()

        tbDescripcion.Text = Trim(rsData("Descripcion").ToString.Trim())

    End Sub

    ''' <summary>
    ''' Returns 0 when the first row's Resultado is OK and 1 otherwise, including when no row comes
    ''' back. This is the reverse of GrabarRegistro and RegrabarRegistro, where 1 means success.
    ''' </summary>
    Private Function BorrarRegistro() As Integer

        Dim pResultado_Fun As Integer = 0

        Dim rsData As OleDb.OleDbDataReader = Nothing

        rsData = oMantTDM.BorrarDatosTipoDeMerma(pBaseDeDatos, pServidor, tbClave.Text)

        If rsData.HasRows Then

            rsData.Read()

            If rsData("Resultado") = "OK" Then

                pResultado_Fun = 0

            Else

                pResultado_Fun = 1

            End If

        Else

            pResultado_Fun = 1

        End If

        rsData.Close()

        Return pResultado_Fun

    End Function

    ''' <summary>
    ''' Inserts the trimmed key and description. Returns 1 on OK and 0 otherwise, and shows a
    ''' message in every case.
    ''' </summary>
    Private Function GrabarRegistro() As Integer

        Dim pResultado_Fun As Integer = 0

        Dim rsData As OleDb.OleDbDataReader = Nothing

        rsData = oMantTDM.GrabarDatosTipoDeMerma(pBaseDeDatos, pServidor, tbClave.Text.Trim(), tbDescripcion.Text.Trim)

        If rsData.HasRows Then

            rsData.Read()

            If rsData("Resultado") = "OK" Then

                MsgBox("El registro se grabo con la clave " + tbClave.Text.Trim(), vbInformation + vbOKOnly, "REGISTRO GRABADO")

                pResultado_Fun = 1

            Else

                MsgBox("Ha ocurrido un error al grabar el tipo de merma. Notifique a su administrador del sistema.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR TIPO DE MERMA")

            End If

        Else

            MsgBox("Ha ocurrido un error al grabar el tipo de merma. Notifique a su administrador del sistema.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR TIPO DE MERMA")

        End If

        rsData.Close()

        Return pResultado_Fun

    End Function

    ''' <summary>
    ''' Updates the description for the trimmed key, with the same 1-on-success convention and
    ''' messages as GrabarRegistro; btnAceptarClick compares the result as a number.
    ''' </summary>
    Private Function RegrabarRegistro()

        Dim pResultado_Fun As Integer = 0

        Dim rsData As OleDb.OleDbDataReader = Nothing

        rsData = oMantTDM.RegrabarDatosTipoDeMerma(pBaseDeDatos, pServidor, tbClave.Text.Trim(), tbDescripcion.Text.Trim)

        If rsData.HasRows Then

            rsData.Read()

            If rsData("Resultado") = "OK" Then

                pResultado_Fun = 1

                MsgBox("El registro [" + tbClave.Text.Trim + "] se actualizo correctamente.", vbInformation + vbOKOnly, "REGISTRO GRABADO")

            Else

                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR DOCUMENTO")

            End If

        Else

            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR DOCUMENTO")

        End If

        rsData.Close()

        Return pResultado_Fun

    End Function

    ''' <summary>
    ''' Checks in order and reports only the first failure. The trimmed key must be exactly two
    ''' characters, so "A " trims to "A" and is rejected, and the trimmed description must not be
    ''' empty.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        Dim pResultado_Fun As Boolean = True

        If Len(tbClave.Text.Trim()) <> 2 Then

            MsgBox("Debe especificar una clave de dos digitos para el documento", vbOKOnly + vbExclamation, "CLAVE DE DOCUMENTO")

            pResultado_Fun = False

        ElseIf Len(tbDescripcion.Text.Trim()) = 0 Then

            MsgBox("Debe especificar un documento", vbOKOnly + vbExclamation, "DESCRIPCION DE DOCUMENTO")

            pResultado_Fun = False

        End If

        Return pResultado_Fun

    End Function

End Class
