' A user control that looks up, adds, changes, shows and deletes one color record through
' clsMantColores, whose calls return OleDbDataReader results. The host sets Servidor, BaseDeDatos,
' NombreDeUsuario, Registro and ProcesoDeOperacion, then calls InicializarControl. The mode kept
' in pProcesoDeOperacion decides what btnAceptarClick does, whether Aceptar is clicked or Enter is
' pressed in tbNumero. Modify, view and delete modes first load the record by switching for a
' moment to EnEspera and running the lookup path. A successful save, update or delete, or Aceptar
' in view mode, raises CerrarElControl so the host can remove the control.
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class ucColores

#Region "Declaraciones de eventos"
    ''' <summary>
    ''' Raised only after a successful add, update or delete, or on Aceptar in view mode; the
    ''' control does not close itself, the host has to handle it.
    ''' </summary>
    Public Event CerrarElControl()
#End Region
#Region "Declaraciones de constantes"
    ''' <summary>
    ''' Mode codes held in pProcesoDeOperacion; any value other than these makes btnAceptarClick do
    ''' nothing.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7

    Private Const MascaraFechaAMD As String = "yyyy-MM-dd"
#End Region

#Region "Declaraciones de variables"
    Private oMantColores As New clsAVI7N.clsMantColores
    Private oProcGrales As New clsProcGenerales.clsProcGenerales
    
    ''' <summary>
    ''' Reader for the lookup in btnAceptarClick, closed at the end of each lookup whether or not a
    ''' row was found.
    ''' </summary>
    Private rsDocumentos As OleDbDataReader = Nothing

    ''' <summary>
    ''' Server and database go into every call to oMantColores, so the host must set them before
    ''' InicializarControl or any Aceptar.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""
    ''' <summary>
    ''' Key of the record to load; only read by InicializarControl in modify, view and delete modes.
    ''' </summary>
    Private pRegistro As Integer = 0
    Private pProcesoDeOperacion As Integer = 0
#End Region

#Region "Propiedades"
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

    ''' <summary>
    ''' Copied into tbNumero by InicializarControl, which then looks the record up.
    ''' </summary>
    Public WriteOnly Property Registro() As Integer
        Set(ByVal vNewValue As Integer)
            pRegistro = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' The setter only stores the mode; the controls change only when InicializarControl runs.
    ''' </summary>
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
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumero.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub


    Private Sub tbNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbNumero.KeyPress
        Dim vlAsc As Short
        ' The typed character is upper-cased and turned into its code; 13 is Enter, which runs the
        ' same path as the Aceptar button.
        vlAsc = Asc(UCase(e.KeyChar))
        If vlAsc = 13 Then
            btnAceptarClick()
            Exit Sub
        End If
        ' A result of 0 from SoloNumeros marks the key as rejected here, and Handled = True keeps
        ' it out of the text box.
        vlAsc = oProcGrales.SoloNumeros(vlAsc, True)
        If vlAsc = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbNumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbNumero.KeyDown
        Dim vlKeyCode As Short = e.KeyCode
    End Sub

    Private Sub tbDescripcion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescripcion.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Control)
    End Sub

    Private Sub tbNumero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumero.LostFocus
        ' Only tbNumero is checked for empty text when focus leaves; tbDescripcion just gets its
        ' normal background back.
        oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

#End Region

#Region "Procedimientos"


    Private Sub btnAceptarClick()

        ' While waiting, Aceptar means "look up the code typed in tbNumero".
        If pProcesoDeOperacion = EnEspera Then
            ' The text is converted to a number for the comparison, so "0", which
            ' ControlesInicioOperacion puts there, counts as no code entered.
            If tbNumero.Text > 0 Then
                rsDocumentos = oMantColores.ConsultaDatosColores(pBaseDeDatos, pServidor, _
                    tbNumero.Text)

                If rsDocumentos.HasRows = True Then
                    ' A found record is copied into the boxes and every control is locked;
                    ' InicializarControl re-enables some of them afterwards in modify, view and
                    ' delete modes.
                    MoverDatosRsAFormulario(rsDocumentos)
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    tbNumero.Focus()
                End If
                rsDocumentos.Close()
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
                tbNumero.Focus()
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacionIntroducida() = True Then
                ' GrabarRegistro returns the new key, or 0 on failure, in which case the control
                ' stays open so the user can retry.
                If GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacionIntroducida() = True Then
                ' RegrabarRegistro has no declared return type, so its 1 or 0 arrives as Object
                ' and is converted here.
                If CLng(RegrabarRegistro()) > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            ' In delete mode Aceptar only starts the confirmation; nothing is removed until the
            ' user answers Yes.
            btnBorrarClick()
        End If

    End Sub

    Private Sub btnBorrarClick()
        Dim vlResp As String
        ' DefaultButton2 makes No the default, so pressing Enter on this box does not delete; the
        ' MsgBoxResult is stored in a String and converted back for the comparison.
        vlResp = MsgBox("El registro será eliminado de la base de datos" & _
            vbCrLf & vbCrLf & "Esto podría llevarse algo de tiempo" & _
            vbCrLf & "desea continuar con la operación...?", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
            "BORRAR REGISTRO")
        If vlResp = MsgBoxResult.Yes Then
            ' Goes through the property, which only stores the value, so the mode stays delete
            ' mode during the call.
            ProcesoDeOperacion = BorrandoRegistro
            Dim vlResultado As Long = BorrarRegistro()
            If vlResultado = &H80040E14 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & _
                    "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, _
                    "BORRAR REGISTRO")
                Call ControlesEnOperacion()
                Me.ProcesoDeOperacion = EnEspera
            ElseIf vlResultado = 0 Then
                MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, _
                    "REGISTRO BORRADO")
                RaiseEvent CerrarElControl()
            Else
                MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", _
                    MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The number box is locked because the key comes from Registro when modifying and from the
    ''' database when adding.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = True
        tbColorAbreviado.Enabled = True

        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' All fields read-only, but Aceptar stays enabled so the user can confirm the view or the
    ''' delete.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        tbColorAbreviado.Enabled = False

        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Everything locked, Aceptar included; left this way after a lookup made in EnEspera mode.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        tbColorAbreviado.Enabled = False

        btnAceptar.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns to the empty lookup state: only the number box is editable and it holds 0, which the
    ''' lookup treats as no code.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbNumero.Enabled = True
        tbNumero.Text = 0
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        tbColorAbreviado.Enabled = False
        tbColorAbreviado.Text = ""

        btnAceptar.Enabled = True

        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub

    ''' <summary>
    ''' For modify, view and delete the mode is set to EnEspera just long enough for btnAceptarClick
    ''' to do the lookup, then the control state is overridden and the real mode restored. If the
    ''' record is not found, the message is shown but the controls are still switched to editing or
    ''' read-only.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()

        ' Waiting mode keeps the reset state from ControlesInicioOperacion.
        If pProcesoDeOperacion = EnEspera Then
            ' NADA
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            Call ControlesAgregaModifica()
            tbNumero.Text = 0
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            tbNumero.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()
            Call ControlesAgregaModifica()
            pProcesoDeOperacion = ModificandoRegistro
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            tbNumero.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()
            Call ControlesBorrar()
            pProcesoDeOperacion = ConsultandoRegistro
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            tbNumero.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()
            Call ControlesBorrar()
            pProcesoDeOperacion = BorrandoRegistro
        End If

    End Sub

    ''' <summary>
    ''' Reads the first row; callers check HasRows first. A null user or update date shows as blank,
    ''' and a date is shown in dd/MM/yyyy form.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)
        rsData.Read()
        tbDescripcion.Text = Trim(rsData("Descripcion").ToString.Trim)
        tbColorAbreviado.Text = Trim(rsData("Color Abreviado").ToString.Trim)
        If IsDBNull(rsData("Usuario")) = False Then
            tbUsuario.Text = rsData("Usuario")
        Else
            tbUsuario.Text = ""
        End If
        If IsDBNull(rsData("Fecha de actualizacion")) = False Then
            tbFecha.Text = Format(CDate(rsData("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the first returned row has Resultado = "OK", and 1 when it does not or when
    ''' no row comes back; the reader is closed before returning.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim vlResultado As Integer = 0
        Dim rsBorrar As OleDbDataReader = Nothing
        rsBorrar = oMantColores.BorrarDatosColor(pBaseDeDatos, pServidor, _
            tbNumero.Text)

        If rsBorrar.HasRows = True Then
            rsBorrar.Read()
            If rsBorrar.Item("Resultado") = "OK" Then
                vlResultado = 0
            Else
                vlResultado = 1
            End If
        Else
            vlResultado = 1
        End If

        rsBorrar.Close()
        Return vlResultado

    End Function

    ''' <summary>
    ''' Sends the trimmed description and abbreviation, the user name and the current time, and
    ''' returns the Llave column of the answer as the new key. For example, a reply of "OK" with
    ''' Llave 12 shows "numero 12" and returns 12, so btnAceptarClick raises CerrarElControl; any
    ''' other reply returns 0.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim vlRegistroGrabado As Integer = 0
        Dim rsGrabar As OleDbDataReader = Nothing
        rsGrabar = oMantColores.GrabarDatosColor(pBaseDeDatos, pServidor, _
            tbDescripcion.Text.Trim, tbColorAbreviado.Text.Trim, _
            pNombreDeUsuario, Now)
        If rsGrabar.HasRows = True Then
            rsGrabar.Read()
            If rsGrabar.Item("Resultado") = "OK" Then
                vlRegistroGrabado = rsGrabar.Item("Llave")
                MsgBox("El registro se grabo con el numero " & vlRegistroGrabado, _
                    MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", _
                    MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", _
                MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
        End If
        rsGrabar.Close()

        Return vlRegistroGrabado

    End Function

    ''' <summary>
    ''' Same pattern as GrabarRegistro but keyed by tbNumero; it returns 1 on "OK" and 0 otherwise,
    ''' as Object since no return type is declared.
    ''' </summary>
    Private Function RegrabarRegistro()
        Dim vlRegistroGrabado As Integer = 0
        Dim rsGrabar As OleDbDataReader = Nothing
        rsGrabar = oMantColores.RegrabarDatosColor(pBaseDeDatos, pServidor, _
            tbNumero.Text, tbDescripcion.Text.Trim, tbColorAbreviado.Text.Trim, _
            pNombreDeUsuario, Now)
        If rsGrabar.HasRows = True Then
            rsGrabar.Read()
            If rsGrabar.Item("Resultado") = "OK" Then
                vlRegistroGrabado = 1
                MsgBox("El registro [" & tbNumero.Text.Trim & "] se actualizo correctamente.", _
                    MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", _
                    MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", _
                MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
        End If
        rsGrabar.Close()

        Return vlRegistroGrabado

    End Function

    ''' <summary>
    ''' Only the description is required; the abbreviation may be left empty. The length is measured
    ''' on the untrimmed text.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim vlRegresar As Boolean = True

        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar un documento", vbExclamation, "DESCRIPCION DE DOCUMENTO")
            vlRegresar = False
        End If

        Return vlRegresar
    End Function

#End Region

   
End Class
