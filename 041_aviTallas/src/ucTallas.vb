''' <summary>
''' A user control that looks up, adds, edits, shows or deletes one size record through
''' clsMantTallas, passing the server and database to every data call. The caller sets the
''' connection properties, Registro and ProcesoDeOperacion, then calls InicializarControl. That
''' method lays out the controls and, outside add mode, loads the record. From then on,
''' pProcesoDeOperacion decides what the accept button does: look up, insert, update, confirm a
''' delete or just close. Each data call returns an OleDbDataReader that the calling method reads
''' and closes before returning. CerrarElControl is raised when the work succeeds or the view is
''' dismissed, so the owner can dispose of the control.
''' </summary>
Public Class ucTallas

#Region " DECLARACION DE PROPIEDADES Y ATRIBUTOS "
    'ATRIBUTOS DE CONEXION
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' The user name is sent only with inserts and updates, together with the current time; lookups
    ''' and deletes do not use it.
    ''' </summary>
    Private pNombreDeUsuario As String = ""

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    'PROPIEDADES RECIBIDAS COMO PARAMETROS
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Holds one of the mode constants below. InicializarControl switches it to EnEspera for a
    ''' moment so it can reuse the lookup path, then sets it back.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0

    ''' <summary>
    ''' The key to load in modify, consult and delete modes; it is copied into tbNumero, and add
    ''' mode ignores it.
    ''' </summary>
    Public WriteOnly Property Registro() As Integer
        Set(ByVal value As Integer)
            pRegistro = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
#End Region

#Region " DECLARACION DE CONSTANTES "
    ''' <summary>
    ''' Callers pass these values through ProcesoDeOperacion; any value not handled in
    ''' btnAceptarClick makes the accept button do nothing.
    ''' </summary>
    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4
    Const ConsultandoRegistro As Integer = 7

    Const MascaraFechaAMD As String = "yyyy-MM-dd"
#End Region

#Region " DECLARACION DE CLASES "
    Private oMantTallas As New clsALVIVIO.clsMantTallas
    Private oProcGrales As New clsProcGenerales.clsProcGenerales
#End Region

    ''' <summary>
    ''' Used only by the lookup in btnAceptarClick, which closes it on both the found and the
    ''' not-found branch.
    ''' </summary>
    Private rsDocumentos As OleDb.OleDbDataReader = Nothing

#Region " DECLARACION DE EVENTOS "
    ''' <summary>
    ''' Raised after a successful insert or update, after a confirmed delete, or on accept while
    ''' consulting.
    ''' </summary>
    Public Event CerrarElControl() 'Para avisarle a quien crea este control que debe destruirlo de la memoria
#End Region

#Region " MANEJO DE EVENTOS DE CONTROLES DE FORMULARIO "

    'COMUNES
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Call btnAceptarClick()
    End Sub

    'TEXTBOX Descripcion
    Private Sub tbDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMedidaAbreviada.GotFocus, tbDescripcion.GotFocus
        ' The highlight is removed again in the matching LostFocus handler, which restores the
        ' system control colour.
        Call oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    'TEXTBOX Numero
    Private Sub tbNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumero.GotFocus
        Call oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbNumero.KeyPress
        Dim vtecla As Short

        ' The key is upper-cased before taking its code, so letters reach SoloNumeros in one case.
        vtecla = Asc(UCase(e.KeyChar))

        ' Code 13 is not typed into the box; it runs the accept step, so in waiting mode it starts
        ' the lookup.
        If vtecla = 13 Then
            Call btnAceptarClick()
        Else
            vtecla = oProcGrales.SoloNumeros(vtecla, True)
            ' A result of 0 from SoloNumeros marks the key as handled, so it never reaches the
            ' text box.
            If vtecla = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub tbNumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbNumero.KeyDown
        Dim vKeyCode As Integer = e.KeyCode
    End Sub

    Private Sub tbDescripcion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMedidaAbreviada.LostFocus, tbDescripcion.LostFocus
        Call oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control)
    End Sub

    Private Sub tbNumero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumero.LostFocus
        Call oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

#End Region

#Region "  HANDLE DE PROCEDIMIENTOS DE OPERACIONES "
    Private Sub btnAceptarClick()
        ' Val turns non-numeric or empty text into 0, so "" or "abc" gets the message below, while
        ' "12" is looked up as key 12.
        If pProcesoDeOperacion = EnEspera Then
            If Val(tbNumero.Text) > 0 Then
                rsDocumentos = oMantTallas.ConsultaDatosTallas(pBaseDeDatos, pServidor, CInt(tbNumero.Text))
                If rsDocumentos.HasRows = True Then
                    'Desde la consulta
                    Call MoverDatosRsAFormulario(rsDocumentos)
                    ' Fields are copied before the reader is closed; ControlesEnOperacion then
                    ' locks every input, and InicializarControl re-enables what the mode needs.
                    rsDocumentos.Close()
                    Call ControlesEnOperacion()
                Else
                    rsDocumentos.Close()
                    Call MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    tbNumero.Focus()
                End If
            Else
                Call MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
                tbNumero.Focus()
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            ' Add and modify close the control only when validation passes and the save returns
            ' above 0. GrabarRegistro returns the new key and RegrabarRegistro returns 1; each
            ' shows its own message.
            If ValidarInformacionIntroducida() Then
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
            ' In delete mode, accept asks for confirmation before anything is removed.
            Call btnBorrarClick()
        End If
    End Sub

    Private Sub btnBorrarClick()
        Dim Respuesta As String

        ' DefaultButton2 makes No the default answer, so a stray Enter cancels the delete.
        Respuesta = MsgBox(("El registro será eliminado de la base de datos" & ControlChars.CrLf & ControlChars.CrLf & _
           "Esto podría llevarse algo de tiempo" & ControlChars.CrLf & _
           "desea continuar con la operación...?"), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "BORRAR REGISTRO")

        If Respuesta = vbYes Then
            ' Sets the same field through the write-only property.
            ProcesoDeOperacion = BorrandoRegistro

            ' BorrarRegistro returns 0 when the server answers OK. For any other result, Case Else
            ' leaves the mode and layout as they are, so accept can be pressed again.
            Select Case BorrarRegistro()
                Case 0
                    'El registro ha sido borrado.
                    Call MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                    RaiseEvent CerrarElControl()
                Case -2147217900  'La instruccion DELETE entra en conflicto con la restriccion REFERENCE 'acTpDet_acTpEnc_tx_tpdoc' de la columna 'tx_tpdoc', de la tabla 'acTpDet'. El conflicto ocurrio en la base de datos 'dbAVI7N', tabla 'acTpEnc', columna 'tx_tpdoc'.
                    'INFORMA QUE TIENE RELACION CON OTRAS TABLAS Y QUE DEBE ELIMINAR TODOS LOS REGISTROS RELACINADOS.
                    Call MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                    ' All inputs are locked and the mode goes back to waiting, so the control
                    ' stays idle until the owner closes it or initializes it again.
                    Call ControlesEnOperacion()
                    ProcesoDeOperacion = EnEspera
                Case Else
                    Call MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End Select
        End If
    End Sub
#End Region

#Region " MANEJO DE CONTROLES PARA OPERACION DE FORMULARIO "
    ''' <summary>
    ''' Layout for add and modify: the key is fixed and only the two text fields and accept can be
    ''' used.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = True
        tbMedidaAbreviada.Enabled = True
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Read-only layout shared by consult and delete; only accept stays enabled.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        tbMedidaAbreviada.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesEnOperacion()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        tbMedidaAbreviada.Enabled = False
        btnAceptar.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears every field and enables only the key box, which is the state the lookup path in
    ''' btnAceptarClick expects.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbNumero.Enabled = True
        tbNumero.Text = 0
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        tbMedidaAbreviada.Enabled = False
        tbMedidaAbreviada.Text = ""
        btnAceptar.Enabled = True
        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub

#End Region

#Region " MANEJO DE PROCEDIMIENTOS DE CARGA IN CIAL "
    ''' <summary>
    ''' Call this after setting all properties. For modify, consult and delete, it loads Registro by
    ''' running the waiting-mode lookup, then applies the layout for the real mode.
    ''' </summary>
    Public Sub InicializarControl()

        Call ControlesInicioOperacion()

        If pProcesoDeOperacion <> EnEspera Then
            If pProcesoDeOperacion = AgregandoRegistro Then
                Call ControlesAgregaModifica()
                tbNumero.Text = 0
                tbDescripcion.Focus()
            ElseIf pProcesoDeOperacion = ModificandoRegistro Then
                tbNumero.Text = pRegistro
                ' For example, with Registro 5 the lookup reads record 5 while the mode is
                ' EnEspera. The mode is then set back to ModificandoRegistro, so the next accept
                ' saves instead of looking up again.
                pProcesoDeOperacion = EnEspera
                Call btnAceptarClick()
                Call ControlesAgregaModifica()
                pProcesoDeOperacion = ModificandoRegistro
            ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
                tbNumero.Text = pRegistro
                pProcesoDeOperacion = EnEspera
                Call btnAceptarClick()
                ' The layout is applied after the lookup because the lookup itself disables every
                ' control.
                Call ControlesBorrar()
                pProcesoDeOperacion = ConsultandoRegistro
            ElseIf pProcesoDeOperacion = BorrandoRegistro Then
                tbNumero.Text = pRegistro
                pProcesoDeOperacion = EnEspera
                Call btnAceptarClick()
                Call ControlesBorrar()
                pProcesoDeOperacion = BorrandoRegistro
            End If
        End If
    End Sub
#End Region

#Region " MANEJO DE DATOS COMO PROCEDIMIENTOS DE USUARIOS "
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDb.OleDbDataReader)
        ' Read is called once without checking its result; the caller has already checked HasRows,
        ' so the first row exists.
        rsData.Read()
        ' The column names, spaces included, must match those returned by ConsultaDatosTallas.
        tbDescripcion.Text = Trim(rsData.Item("Descripcion").ToString.Trim)
        tbMedidaAbreviada.Text = Trim(rsData.Item("Medida Abreviada").ToString.Trim)
        If Not IsDBNull(rsData.Item("Usuario")) Then
            tbUsuario.Text = rsData.Item("Usuario")
        Else
            tbUsuario.Text = ""
        End If

        If Not IsDBNull(rsData.Item("Fecha de actualizacion")) Then
            ' The update date is shown as day/month/year; an empty field means the column was
            ' null.
            tbFecha.Text = Format(CDate(rsData.Item("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 only when the first row's Resultado is "OK". It returns 1 for any other value and
    ''' when the reader has no rows.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim intResultado As Integer = 0
        Dim rsRegistro As OleDb.OleDbDataReader = Nothing

        ' The key is sent as the text of tbNumero, which InicializarControl filled from Registro.
        rsRegistro = oMantTallas.BorrarDatosTalla(pBaseDeDatos, pServidor, tbNumero.Text)

        If rsRegistro.HasRows Then
            rsRegistro.Read()

            If rsRegistro.Item("Resultado") = "OK" Then
                intResultado = 0
            Else
                intResultado = 1
            End If
        Else
            intResultado = 1
        End If

        rsRegistro.Close()
        Return intResultado
    End Function

    ''' <summary>
    ''' Returns the Llave column as the new key, or 0 on any failure. The error message is shown
    ''' here, so callers only test for a value above 0.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim intResultado As Integer = 0
        Dim rsRegistro As OleDb.OleDbDataReader = Nothing

        rsRegistro = oMantTallas.GrabarDatosTalla(pBaseDeDatos, pServidor, tbDescripcion.Text.Trim, tbMedidaAbreviada.Text.Trim, pNombreDeUsuario, Now)

        If rsRegistro.HasRows Then
            rsRegistro.Read()

            If rsRegistro.Item("Resultado") = "OK" Then
                intResultado = rsRegistro.Item("Llave")
                Call MsgBox("El registro se grabo con el numero " & intResultado, MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                'Informar del error
                Call MsgBox("Ha ocurrido un error al grabar la talla. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR TALLA")
            End If
        Else
            'Informar del error
            Call MsgBox("Ha ocurrido un error al grabar la talla. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR TALLA")
        End If

        rsRegistro.Close()
        Return intResultado
    End Function

    ''' <summary>
    ''' Returns 1 when the server answers OK and 0 otherwise, and shows the matching message itself.
    ''' </summary>
    Private Function RegrabarRegistro()
        Dim intResultado As Integer = 0
        Dim rsRegistro As OleDb.OleDbDataReader = Nothing

        ' Description and abbreviation are trimmed before sending, and the key comes from tbNumero
        ' as loaded during initialization.
        rsRegistro = oMantTallas.RegrabarDatosTalla(pBaseDeDatos, pServidor, tbNumero.Text, tbDescripcion.Text.Trim, tbMedidaAbreviada.Text.Trim, pNombreDeUsuario, Now)

        If rsRegistro.HasRows Then
            rsRegistro.Read()

            If rsRegistro.Item("Resultado") = "OK" Then
                intResultado = 1
                Call MsgBox("El registro [" & tbNumero.Text.Trim & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                'Informar del error
                Call MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            End If
        Else
            'Informar del error
            Call MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
        End If

        rsRegistro.Close()
        Return intResultado
    End Function

    ''' <summary>
    ''' Only the description is required. The check tests the untrimmed length, so a description of
    ''' only spaces passes; the abbreviation may be empty.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim bolResultado As Boolean = True

        If Len(tbDescripcion.Text) = 0 Then
            'Debe especificarse un documento
            Call MsgBox("Debe especificar un documento", MsgBoxStyle.Exclamation, "DESCRIPCION DE DOCUMENTO")
            bolResultado = False
        End If

        Return bolResultado
    End Function

#End Region

End Class
