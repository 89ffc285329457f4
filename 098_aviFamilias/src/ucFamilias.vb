' A user control for looking up, adding, editing, viewing and deleting one product family within a
' department, using clsMantFamilias methods that return OleDbDataReader rows with a Resultado
' column. The host writes the connection, user, department, record number and mode into the
' write-only properties, then calls InicializarControl. InicializarControl enables the fields for
' that mode and, for edit, view and delete, loads the record first. The Aceptar button and Enter
' in the number or description box both reach btnAceptarClick, which dispatches on
' pProcesoDeOperacion to the lookup, insert, update or delete routine. When an operation
' completes, it raises CerrarElControl so the host can remove the control.
Imports System.Data.OleDb
Imports clsAVI7N

Public Class ucFamilias

    ''' <summary>
    ''' Connection details passed to all four clsMantFamilias calls along with pDepartamento. They
    ''' can only be written through the properties below, so the host must set them before
    ''' InicializarControl runs a lookup.
    ''' </summary>
    Private pServidor As String
    Private pBaseDeDatos As String
    Private pNombreDeUsuario As String = Nothing

    Private pDepartamento As Integer = 0
    Private pDepartamentoDescripcion As String = Nothing

    ''' <summary>
    ''' Family number to load when the control opens in edit, view or delete mode;
    ''' InicializarControl copies it into tbFamilia before the lookup.
    ''' </summary>
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Current mode, compared against the constants below by btnAceptarClick and
    ''' InicializarControl. A value matching none of them makes btnAceptarClick do nothing and
    ''' InicializarControl do only the initial field reset.
    ''' </summary>
    Private pProcesoDeOperacion As Integer

    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4
    Const ConsultandoRegistro As Integer = 7

    ''' <summary>
    ''' Format of the update date sent with inserts and updates: four-digit year, month and day
    ''' separated by hyphens, taken from the local clock through Now().
    ''' </summary>
    Const MascaraFechaAMD As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Instance used for every lookup, insert, update and delete performed in this class.
    ''' </summary>
    Private oMantFamilias As New clsMantFamilias
    Private oConsFamilias As New clsMantFamilias
    Private oConsDepartamentos As New clsMantDepartamentos

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    Private ProcesarPorCombo As Boolean

#Region "Declaraciones de eventos"

    Public Event CerrarElControl()

#End Region

#Region "Inicializacion y destruccion de propiedades"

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

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal Value As String)
            pNombreDeUsuario = Value
        End Set
    End Property

    Public WriteOnly Property Departamento() As Integer
        Set(ByVal Value As Integer)
            pDepartamento = Value
        End Set
    End Property

    Public WriteOnly Property DepartamentoDescripcion() As String
        Set(ByVal Value As String)
            pDepartamentoDescripcion = Value
        End Set
    End Property

    Public WriteOnly Property Registro() As Integer
        Set(ByVal Value As Integer)
            pRegistro = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the mode alone changes nothing on screen; the host must call InicializarControl
    ''' afterwards to configure the fields and load the record.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property

#End Region

#Region "Controles"

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        btnAceptarClick()

    End Sub

    ''' <summary>
    ''' Opens the family video tutorial through clsVideoTutorial, using an embed address fixed in
    ''' code.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim vtVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        vtVideoTutorial.Video = "https://www.youtube.com/embed/xxxxxxxxxxx" 'Familias
        vtVideoTutorial.VideoTutorial()

    End Sub

    ''' <summary>
    ''' Shared by the three text boxes. It highlights the focused box in yellow and selects its text
    ''' so typing replaces it; the late-bound selectall call sits inside the Try, so any failure is
    ''' ignored.
    ''' </summary>
    Private Sub tbNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFamilia.GotFocus, tbFamiliaDescripcion.GotFocus, tbObservaciones.GotFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbFamiliaDescripcion.KeyPress

        ' Character code 13 is Enter; upper-casing leaves that code unchanged, so Enter in the
        ' description box takes the same path as the Aceptar button.
        If Asc(UCase(Chr(Asc(UCase(e.KeyChar))))) = 13 Then
            btnAceptar_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Enter in the number box starts the lookup, or the current mode's action, through the Aceptar
    ''' path.
    ''' </summary>
    Private Sub tbFamilia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbFamilia.KeyPress
        If Asc(UCase(e.KeyChar)) = 13 Then
            btnAceptar_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Restores the normal window background when any of the three boxes loses focus, undoing the
    ''' yellow highlight.
    ''' </summary>
    Private Sub tbNumero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFamilia.LostFocus, tbFamiliaDescripcion.LostFocus, tbObservaciones.LostFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every change to the number box, including changes made in code by
    ''' InicializarControl, btnNuevoClick and MoverDatosRsAlFormulario.
    ''' </summary>
    Private Sub tbNumero_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFamilia.TextChanged

        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)

        If pProcesoDeOperacion = EnEspera Then
            If Val(tbFamilia.Text) = Nothing Then
            End If
        End If

    End Sub

#End Region

#Region "Construccion y destruccion de la clase"

#End Region

#Region "Grabar y Borrar"

    ''' <summary>
    ''' Deletes the family identified by pDepartamento and the number in tbFamilia, which becomes 0
    ''' if the text is not numeric. Returns 0 when the first row's Resultado is "OK", 1 for any
    ''' other value and 2 when no row comes back. Both failure cases already show a message here.
    ''' </summary>
    Private Function BorrarFamilia() As Integer

        Dim Resultado As Integer = 0

        Dim rsGrabarReg As OleDbDataReader = Nothing

        Dim vdDepartamento As Integer = pDepartamento
        Dim vdFamilia As Integer = 0

        If IsNumeric(tbFamilia.Text) Then vdFamilia = CInt(tbFamilia.Text)

        rsGrabarReg = oMantFamilias.BorrarFamilias(pBaseDeDatos, pServidor, vdDepartamento, vdFamilia)

        If rsGrabarReg.HasRows Then
            rsGrabarReg.Read()
            If Not rsGrabarReg("Resultado") = "OK" Then
                Resultado = 1
                MsgBox("Ha ocurrido un error al actualizar la familia de productos. Notifique a su administrador del sistema.", _
                         MsgBoxStyle.Exclamation, "FAMILIA NO ACTUALIZADA")
            End If

        Else
            Resultado = 2
            MsgBox("Ha ocurrido un error al actualizar la familia de productos. Notifique a su administrador del sistema.", _
                        MsgBoxStyle.Exclamation, "FAMILIA NO ACTUALIZADA")
        End If

        rsGrabarReg.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Inserts a new family under pDepartamento with the trimmed description and observations, the
    ''' current user and today's date; no family number is sent. Returns the Llave column on "OK"
    ''' and 0 otherwise, so a returned Llave of 15 is shown to the user and returned as 15, which
    ''' btnAceptarClick treats as success.
    ''' </summary>
    Private Function GrabarFamilia() As Integer

        Dim rsGrabarReg As OleDbDataReader = Nothing
        Dim Resultado As Integer = 0

        rsGrabarReg = oMantFamilias.GrabarDatosFamilia(pBaseDeDatos, pServidor,
                                                       pDepartamento, tbFamiliaDescripcion.Text.Trim,
                                                       tbObservaciones.Text.Trim, pNombreDeUsuario,
                                                       Format(Now(), MascaraFechaAMD))

        If rsGrabarReg.HasRows Then
            rsGrabarReg.Read()
            If rsGrabarReg("Resultado") = "OK" Then
                Resultado = rsGrabarReg("Llave")
                MsgBox("La familia de productos ha sido registrada con el número [" & rsGrabarReg("Llave") & "]",
                        MsgBoxStyle.Exclamation, "FAMILIA REGISTRADA")
            Else
                MsgBox("Ha ocurrido un error al registrar la familia de productos. Notifique a su administrador del sistema.",
                         MsgBoxStyle.Exclamation, "FAMILIA NO REGISTRADA")
            End If

        Else
            MsgBox("Ha ocurrido un error al registrar la familia de productos. Notifique a su administrador del sistema.",
                    MsgBoxStyle.Exclamation, "FAMILIA NO REGISTRADA")
        End If

        rsGrabarReg.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Returns the family number when the row comes back "OK", -1 when the result is not "OK", and -2
    ''' when no row comes back. The user passed is the current one in pNombreDeUsuario.
    ''' </summary>
    Private Function RegrabarFamilia()

        ' On "OK" the result is the trimmed tbFamilia text parsed again, so text "12" returns 12
        ' and btnAceptarClick closes the control. Any result of 0 or below keeps the control open.
        Dim rsGrabarReg As OleDbDataReader = Nothing
        Dim Resultado As Integer = 0
        Dim vdFamilia As Integer = 0

        If IsNumeric(tbFamilia.Text) Then vdFamilia = CInt(tbFamilia.Text)

        rsGrabarReg = oMantFamilias.RegrabarDatosFamilia(pBaseDeDatos, pServidor,
                                                         pDepartamento, vdFamilia,
                                                         tbFamiliaDescripcion.Text.Trim,
                                                         tbObservaciones.Text.Trim, pNombreDeUsuario,
                                                         Format(Now(), MascaraFechaAMD))

        If rsGrabarReg.HasRows Then
            rsGrabarReg.Read()
            If rsGrabarReg("Resultado") = "OK" Then
                If IsNumeric(tbFamilia.Text.Trim) Then Resultado = CInt(tbFamilia.Text.Trim)
            Else
                MsgBox("Ha ocurrido un error al actualizar la familia de productos. Notifique a su administrador del sistema.",
                         MsgBoxStyle.Exclamation, "FAMILIA NO ACTUALIZADA")
                Resultado = -1
            End If

        Else
            MsgBox("Ha ocurrido un error al actualizar la familia de productos. Notifique a su administrador del sistema.",
                    MsgBoxStyle.Exclamation, "FAMILIA NO ACTUALIZADA")
            Resultado = -2
        End If

        rsGrabarReg.Close()

        Return Resultado
    End Function

#End Region


#Region "Rutinas de operacion del registro"

    ''' <summary>
    ''' Checks input only in add and modify modes, where the trimmed description must not be empty.
    ''' On failure it warns, moves focus to the description box and returns False; every other mode
    ''' returns True.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        ValidarInformacionIntroducida = True

        If pProcesoDeOperacion = AgregandoRegistro Or _
           pProcesoDeOperacion = ModificandoRegistro Then

            If Len(tbFamiliaDescripcion.Text.Trim) = 0 Then
                MsgBox("Debe especificar una descripcion para la familia",
                       MsgBoxStyle.Information, "DESCRIPCION")
                ValidarInformacionIntroducida = False
                tbFamiliaDescripcion.Focus()
                Exit Function
            End If

        End If

    End Function

#End Region

#Region "Procedimientos que responden a eventos"

    ''' <summary>
    ''' In EnEspera it looks up the typed number (0 if not numeric); if found, it fills the form and
    ''' locks the editable fields, otherwise it warns and refocuses the number box. Add and modify
    ''' validate, then close only when the save returns above 0; view just closes, and delete closes
    ''' when btnBorrarClick returns 0.
    ''' </summary>
    Private Sub btnAceptarClick()

        Dim rsConsFamilia As OleDbDataReader = Nothing
        Dim vdFamilia As Integer = 0

        If IsNumeric(tbFamilia.Text) Then vdFamilia = CInt(tbFamilia.Text)

        If pProcesoDeOperacion = EnEspera Then

            rsConsFamilia = oMantFamilias.ConsultaDatosFamilia(pBaseDeDatos, pServidor,
                                                                pDepartamento, vdFamilia)

            If rsConsFamilia.HasRows Then
                MoverDatosRsAlFormulario(rsConsFamilia)
                ControlesEnOperacion()
            Else
                MsgBox("No se ha encontrado la familia solicitada.", MsgBoxStyle.Exclamation, "FAMILIA NO ENCONTRADA")
                tbFamilia.Focus()

            End If
            ' Closed in both branches, but only after MoverDatosRsAlFormulario has read from it.
            rsConsFamilia.Close()

        ElseIf pProcesoDeOperacion = AgregandoRegistro Then

            'Agregar
            If ValidarInformacionIntroducida() Then
                If GrabarFamilia() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = ModificandoRegistro Then

            If ValidarInformacionIntroducida() Then
                If RegrabarFamilia() > 0 Then RaiseEvent CerrarElControl()
            End If

        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then

            RaiseEvent CerrarElControl()

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then

            ' btnBorrarClick also returns 0 when the user answers No, so declining the deletion
            ' closes the control as well.
            If btnBorrarClick() = 0 Then
                RaiseEvent CerrarElControl()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then deletes through BorrarFamilia and
    ''' passes its code back. A code of 0 shows the deleted message. If the user declines, nothing
    ''' is deleted and 0 is returned.
    ''' </summary>
    Private Function btnBorrarClick() As Integer

        Dim Resultado As Integer = 0

        If MsgBox("El registro será eliminado de la base de datos" & vbNewLine & vbNewLine & _
                  "Esto podría llevarse algo de tiempo" & vbNewLine & _
                  "desea continuar con la operación...?", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO") = MsgBoxResult.Yes Then

            Resultado = BorrarFamilia()

            If Resultado = -2147217900 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbNewLine & _
                       "Debe borrar primero los registros relacionados",
                        MsgBoxStyle.Critical, "BORRAR REGISTRO")
            Else
                If Resultado = 0 Then
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                End If
            End If
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Closes the control without saving anything.
    ''' </summary>
    Private Sub btnCancelarClick()

        RaiseEvent CerrarElControl()

    End Sub

    ''' <summary>
    ''' Switches to modify mode through the write-only property and unlocks description and
    ''' observations. The number box is left untouched, so the loaded family stays the one
    ''' RegrabarFamilia updates.
    ''' </summary>
    Private Sub btnModificarClick()

        ProcesoDeOperacion() = ModificandoRegistro
        ControlesModifica()

        tbFamiliaDescripcion.Focus()

    End Sub

    ''' <summary>
    ''' Prepares an insert by locking the number box and showing 0. GrabarFamilia sends no number
    ''' and receives the new one in Llave.
    ''' </summary>
    Private Sub btnNuevoClick()

        ControlesAgregaRegistro()

        tbFamilia.Text = 0

        ProcesoDeOperacion = AgregandoRegistro

        tbFamilia.Focus()

    End Sub

#End Region

#Region "Configuracion de Controles"

    ''' <summary>
    ''' In add mode the number box is locked because the new number comes back from the insert
    ''' rather than from the user.
    ''' </summary>
    Private Sub ControlesAgregaRegistro()
        tbFamilia.Enabled = False
        tbFamiliaDescripcion.Enabled = True
        tbObservaciones.Enabled = True
    End Sub

    ''' <summary>
    ''' Locks all three boxes; view and delete use it so the loaded record is shown read-only.
    ''' </summary>
    Public Sub ControlesBorrar()
        tbFamilia.Enabled = False
        tbFamiliaDescripcion.Enabled = False
        tbObservaciones.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the displayed fields and locks description and observations. tbFamilia keeps its text
    ''' and enabled state, so a number can still be typed for a lookup.
    ''' </summary>
    Public Sub ControlesInicioOperacion()
        LimpiarCampos()
        tbFamiliaDescripcion.Enabled = False
        tbObservaciones.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets the same states as ControlesEnPreoperacion. After a successful lookup the record stays
    ''' locked until modify mode unlocks it.
    ''' </summary>
    Public Sub ControlesEnOperacion()
        tbFamiliaDescripcion.Enabled = False
        tbObservaciones.Enabled = False
    End Sub

    Public Sub ControlesEnPreoperacion()
        tbFamiliaDescripcion.Enabled = False
        tbObservaciones.Enabled = False
    End Sub

    Public Sub ControlesModifica()
        tbFamiliaDescripcion.Enabled = True
        tbObservaciones.Enabled = True
    End Sub

#End Region

#Region "Inicializacion"

    ''' <summary>
    ''' Must run after the properties are set. For edit, view and delete it places pRegistro in the
    ''' number box and switches briefly to EnEspera so btnAceptarClick performs a lookup. It then
    ''' sets the field states and restores the requested mode. If the lookup finds nothing, the
    ''' not-found message appears, but the mode is still restored.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()
        If pProcesoDeOperacion = EnEspera Then

            'Se larga solo
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then

            ControlesAgregaRegistro()

            ' Shows 0 as the number and focuses the description box, since the number box is
            ' locked in add mode.
            tbFamilia.Text = 0
            tbFamiliaDescripcion.Focus()


        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            'si existe el registro
            tbFamilia.Text = pRegistro
            'invocamos a boton de aceptar
            'que traiga el dato
            pProcesoDeOperacion = EnEspera
            ' Without the EnEspera switch just above, this call would take the modify branch and
            ' validate the freshly cleared description instead of loading the record.
            btnAceptarClick()
            'y forzamos a que entre en modo de modificacion
            ControlesModifica()
            'modificando registo
            pProcesoDeOperacion = ModificandoRegistro

        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            'si existe el registro
            tbFamilia.Text = pRegistro
            'invocamos a boton de aceptar
            'que traiga el dato
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()

            ' Same load-then-restore sequence as modify, but here every field ends locked.
            ControlesBorrar()
            'consultando registro
            pProcesoDeOperacion = ConsultandoRegistro

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            'si existe el registro
            tbFamilia.Text = pRegistro
            'invocamos a boton de aceptar
            'que traiga el dato
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()

            ' In delete mode the record is only loaded and shown here. Deletion happens later,
            ' when the user presses Aceptar and confirms.
            ControlesBorrar()
            'borrando registro
            pProcesoDeOperacion = BorrandoRegistro

        End If

    End Sub

    ''' <summary>
    ''' The family number is not cleared here, so a number typed or placed by InicializarControl
    ''' survives the reset.
    ''' </summary>
    Private Sub LimpiarCampos()

        tbFamiliaDescripcion.Text = ""
        tbObservaciones.Text = ""
        tbUsuario.Text = ""
        tbFecha.Text = ""

    End Sub

#End Region

#Region "Funciones y procedimientos"

    ''' <summary>
    ''' Reads the first row of a reader whose HasRows was already checked and copies the named
    ''' columns into the boxes. The number is assigned as is, while text columns are converted with
    ''' ToString and trimmed, so a null text column shows as empty.
    ''' </summary>
    Private Sub MoverDatosRsAlFormulario(ByVal rsConsFamilia As OleDbDataReader)

        rsConsFamilia.Read()

        tbFamilia.Text = rsConsFamilia("Familia")

        tbFamiliaDescripcion.Text = rsConsFamilia("FamiliaDescripcion").ToString.Trim
        tbObservaciones.Text = rsConsFamilia("FamiliaObservaciones").ToString.Trim
        tbUsuario.Text = rsConsFamilia("Usuario").ToString.Trim
        tbFecha.Text = rsConsFamilia("Fecha de actualizacion").ToString.Trim

    End Sub


#End Region

End Class
