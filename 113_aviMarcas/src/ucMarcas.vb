' Edits one brand record through clsAVI7N.clsMantMarcas: the host sets the connection, user,
' record number and mode, then calls InicializarControl. For modify, view and delete,
' InicializarControl puts the control briefly into EnEspera and runs btnAceptarClick to load the
' record, then puts the real mode back and enables the controls that mode needs. Each later
' accept, by button or Enter, is routed by pProcesoDeOperacion to validation and save, update,
' delete or plain close. The data layer answers through OleDbDataReader rows whose Resultado
' column says "OK" on success, and CerrarElControl is raised only after that success.
Imports System.Windows.Forms
Imports System.Data.OleDb

''' <summary>
''' Brand editor (table AVI013MAR) that the catalogue grid opens through frmMarcas for new, modify,
''' view and delete. Written from the grid's calls, on clsMantMarcas, in the form of the other
''' catalogue editors (ucColores).
''' </summary>
Public Class ucMarcas

#Region "Declaraciones de eventos"
    ''' <summary>
    ''' Raised after a successful save, update or delete, or on accept while viewing. The host
    ''' closes.
    ''' </summary>
    Public Event CerrarElControl()
#End Region
#Region "Declaraciones de constantes"
    ''' <summary>
    ''' Operation modes. The host passes one of these values through ProcesoDeOperacion before
    ''' calling InicializarControl.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    ''' <summary>
    ''' Only these five values are tested. Any other mode leaves the fields locked after
    ''' InicializarControl, and btnAceptarClick then does nothing.
    ''' </summary>
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7
#End Region

#Region "Declaraciones de variables"
    ''' <summary>
    ''' Every database call goes through this object, and each call returns an open reader that the
    ''' caller closes.
    ''' </summary>
    Private oMantMarcas As New clsAVI7N.clsMantMarcas
    ''' <summary>
    ''' Used only to colour the description box on focus changes.
    ''' </summary>
    Private oProcGrales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Holds the lookup reader only while btnAceptarClick runs; it is closed before that method
    ''' returns.
    ''' </summary>
    Private rsDocumentos As OleDbDataReader = Nothing

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""
    ''' <summary>
    ''' Read only by InicializarControl, which copies it into tbNumero; later saves and deletes use
    ''' tbNumero, not this field.
    ''' </summary>
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Starts at 0 (EnEspera). InicializarControl changes it for a moment and then puts it back.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' The connection settings, the user name, the record number and the mode are all set before
    ''' InicializarControl.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal vNewValue As String)
            pServidor = vNewValue
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal vNewValue As String)
            pBaseDeDatos = vNewValue
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal vNewValue As String)
            pNombreDeUsuario = vNewValue
        End Set
    End Property

    Public WriteOnly Property Registro() As Integer
        Set(ByVal vNewValue As Integer)
            pRegistro = vNewValue
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal vNewValue As Integer)
            pProcesoDeOperacion = vNewValue
        End Set
    End Property
#End Region

#Region "Declaraciones de controles"
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub tbDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescripcion.GotFocus
        ' Yellow marks the box that has focus; LostFocus puts the system control colour back.
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbDescripcion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescripcion.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Control)
    End Sub

    Private Sub tbDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDescripcion.KeyPress
        ' Enter accepts.
        If Asc(e.KeyChar) = 13 Then
            ' Marks the key as handled so Enter is not typed into the box before the accept runs.
            e.Handled = True
            btnAceptarClick()
        End If
    End Sub
#End Region

#Region "Procedimientos"
    Private Sub btnAceptarClick()

        ' Each mode takes exactly one branch, so a single accept does one action.
        If pProcesoDeOperacion = EnEspera Then
            ' Looks up the brand in tbNumero; a found record fills the fields and leaves them
            ' locked until InicializarControl unlocks what the mode needs.
            If Val(tbNumero.Text) > 0 Then
                rsDocumentos = oMantMarcas.ConsultaDatosMarcas(pBaseDeDatos, pServidor, _
                    CLng(tbNumero.Text))

                If rsDocumentos.HasRows = True Then
                    MoverDatosRsAFormulario(rsDocumentos)
                    ' After a lookup nothing stays editable, not even the button;
                    ' InicializarControl then applies the layout for the mode.
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
                ' Closed on both paths, found or not, before the next query reuses the field.
                rsDocumentos.Close()
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacionIntroducida() = True Then
                ' GrabarRegistro returns the new key, so any value above 0 means the brand was
                ' saved.
                If GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacionIntroducida() = True Then
                If RegrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            ' Delete asks for confirmation first; the record itself was already loaded by
            ' InicializarControl.
            btnBorrarClick()
        End If

    End Sub

    Private Sub btnBorrarClick()
        Dim vlResp As MsgBoxResult
        vlResp = MsgBox("El registro será eliminado de la base de datos" & _
            vbCrLf & vbCrLf & "Esto podría llevarse algo de tiempo" & _
            vbCrLf & "desea continuar con la operación...?", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
            "BORRAR REGISTRO")
        If vlResp = MsgBoxResult.Yes Then
            ' BorrarRegistro reports success as 0, the opposite of the save functions, which
            ' report success with a positive value.
            If BorrarRegistro() = 0 Then
                MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, _
                    "REGISTRO BORRADO")
                RaiseEvent CerrarElControl()
            Else
                MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", _
                    MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End If
        End If
    End Sub

    Private Sub ControlesAgregaModifica()
        tbNumero.Enabled = False
        ' Only the description opens for editing. The number stays locked because the key comes
        ' from the database or from the host.
        tbDescripcion.Enabled = True

        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesBorrar()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False

        ' Delete and view keep every field read-only but leave the button active for the
        ' confirming accept.
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesEnOperacion()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False

        btnAceptar.Enabled = False
    End Sub

    Private Sub ControlesInicioOperacion()
        tbNumero.Enabled = True
        ' Resets the number to 0 so that a new record starts with no key.
        tbNumero.Text = 0
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""

        btnAceptar.Enabled = True

        ' Clears the audit fields so they only show data of the record that
        ' MoverDatosRsAFormulario loads.
        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub

    Public Sub InicializarControl()
        ControlesInicioOperacion()

        If pProcesoDeOperacion = AgregandoRegistro Then
            ' The number stays 0 until GrabarRegistro returns the new key.
            Call ControlesAgregaModifica()
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = ModificandoRegistro Or pProcesoDeOperacion = ConsultandoRegistro _
            Or pProcesoDeOperacion = BorrandoRegistro Then
            ' The record is looked up as in EnEspera, then the real mode is put back: modify
            ' unlocks the description, view and delete leave only the button enabled.
            Dim vlProceso As Integer = pProcesoDeOperacion
            ' For example, Registro 15 in delete mode: tbNumero becomes "15" and the mode becomes
            ' EnEspera. btnAceptarClick loads brand 15 and locks everything, ControlesBorrar
            ' enables the button, and the mode goes back to 4, so the next accept deletes.
            tbNumero.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            ' If the record is not found, the message is shown, but the mode is still put back and
            ' its controls are still enabled.
            Call btnAceptarClick()
            If vlProceso = ModificandoRegistro Then
                Call ControlesAgregaModifica()
            Else
                Call ControlesBorrar()
            End If
            pProcesoDeOperacion = vlProceso
        End If

    End Sub

    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)
        ' Moves to the first row. Only that row is shown, and the caller has already checked
        ' HasRows.
        rsData.Read()
        ' A null description shows as an empty string through ToString.
        tbDescripcion.Text = rsData("Descripcion").ToString.Trim
        If IsDBNull(rsData("Usuario")) = False Then
            tbUsuario.Text = rsData("Usuario").ToString.Trim
        Else
            tbUsuario.Text = ""
        End If
        If IsDBNull(rsData("Fecha de actualizacion")) = False Then
            ' The update date is shown as day/month/year; a null date leaves the box empty.
            tbFecha.Text = Format(CDate(rsData("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the data layer answers "OK" in Resultado, 1 otherwise.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim vlResultado As Integer = 1
        Dim rsBorrar As OleDbDataReader = Nothing
        ' The key is taken from tbNumero, which InicializarControl filled from Registro.
        rsBorrar = oMantMarcas.BorrarDatosMarca(pBaseDeDatos, pServidor, CInt(tbNumero.Text))

        If rsBorrar.HasRows = True Then
            rsBorrar.Read()
            ' A reply with no rows, or with any Resultado other than "OK", keeps the result at 1.
            If rsBorrar.Item("Resultado") = "OK" Then vlResultado = 0
        End If
        rsBorrar.Close()

        Return vlResultado
    End Function

    ''' <summary>
    ''' Returns the new brand number ("Llave") on "OK", 0 when nothing was saved.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim vlRegistroGrabado As Integer = 0
        Dim rsGrabar As OleDbDataReader = Nothing
        ' Sends the trimmed description with the current user and the local time as the audit
        ' data.
        rsGrabar = oMantMarcas.GrabarDatosMarca(pBaseDeDatos, pServidor, _
            tbDescripcion.Text.Trim, pNombreDeUsuario, Now)
        If rsGrabar.HasRows = True Then
            rsGrabar.Read()
            If rsGrabar.Item("Resultado") = "OK" Then
                ' The key returned by the data layer becomes the result, so a reply of "OK" whose
                ' Llave is 0 is still treated as a failure below.
                vlRegistroGrabado = rsGrabar.Item("Llave")
                ' Shows the new number on the form before the success message.
                tbNumero.Text = vlRegistroGrabado
                MsgBox("El registro se grabo con el numero " & vlRegistroGrabado, _
                    MsgBoxStyle.Information, "REGISTRO GRABADO")
            End If
        End If
        rsGrabar.Close()
        ' One error message covers both a reply with no rows and a reply that is not "OK".
        If vlRegistroGrabado = 0 Then
            MsgBox("Ha ocurrido un error al grabar la marca. Notifique a su administrador del sistema.", _
                MsgBoxStyle.Critical, "ERROR AL REGISTRAR MARCA")
        End If

        Return vlRegistroGrabado
    End Function

    ''' <summary>
    ''' Returns 1 on "OK", 0 otherwise.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim vlRegistroGrabado As Integer = 0
        Dim rsGrabar As OleDbDataReader = Nothing
        rsGrabar = oMantMarcas.RegrabarDatosMarca(pBaseDeDatos, pServidor, _
            CInt(tbNumero.Text), tbDescripcion.Text.Trim, pNombreDeUsuario, Now)
        If rsGrabar.HasRows = True Then
            rsGrabar.Read()
            If rsGrabar.Item("Resultado") = "OK" Then
                ' The update has no key to return, so 1 stands for success.
                vlRegistroGrabado = 1
                MsgBox("El registro [" & tbNumero.Text.Trim & "] se actualizo correctamente.", _
                    MsgBoxStyle.Information, "REGISTRO GRABADO")
            End If
        End If
        rsGrabar.Close()
        If vlRegistroGrabado = 0 Then
            MsgBox("Ha ocurrido un error al actualizar la marca. Notifique a su administrador del sistema.", _
                MsgBoxStyle.Critical, "ERROR AL REGISTRAR MARCA")
        End If

        Return vlRegistroGrabado
    End Function

    Private Function ValidarInformacionIntroducida() As Boolean
        Dim vlRegresar As Boolean = True

        ' The text is trimmed first, so a description of only spaces fails the check.
        If Len(tbDescripcion.Text.Trim) = 0 Then
            MsgBox("Debe especificar la descripcion de la marca", vbExclamation, "DESCRIPCION DE MARCA")
            ' Puts focus back on the box so the user can type the missing description.
            tbDescripcion.Focus()
            vlRegresar = False
        End If

        Return vlRegresar
    End Function
#End Region

End Class
