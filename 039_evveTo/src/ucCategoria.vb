Imports System.Data.SqlClient
Imports clsAVI7N.clsMantProductosYServicios
Imports clsVideoTutorial.clsVideoTutorial
Imports clsProcGenerales

''' <summary>
''' Maintains one category record: the host sets the connection data, user name, category code and
''' mode through the write-only properties, then calls InicializarControl; after that, each accept
''' runs the action for the current mode and raises CerrarElControl once an add, update or delete
''' has finished.
''' </summary>
Public Class ucCategoria

    'Declaracion de eventos
    Public Event CerrarElControl()

    'Propiedades del control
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
    ''' <summary>
    ''' The category code that InicializarControl copies into tbCategoria in the modify, delete and
    ''' mode-8 paths; the add and waiting paths ignore it.
    ''' </summary>
    Public WriteOnly Property Categoria() As String
        Set(ByVal Value As String)
            pCategoria = Value
        End Set
    End Property

    'Variable para determinar el proceso actual
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            ' Setting the mode does not change the controls by itself; InicializarControl must be
            ' called afterwards, and btnAceptarClick reads the value again on every accept.
            pProcesoDeOperacion = Value
        End Set
    End Property

    'Constantes privadas
    '. Valores de la propiedad pProcesoDeOperacion
    Const EnEspera = 0
    ''' <summary>
    ''' Modes 0 to 4 are named here, but the code also tests a literal 8, which has no name; in that
    ''' mode, accept only raises CerrarElControl.
    ''' </summary>
    Const BuscandoRegistro = 1
    Const AgregandoRegistro = 2
    Const ModificandoRegistro = 3
    Const BorrandoRegistro = 4
    Const MascaraFechaAMD = "yyyy-MM-dd"

    'Variables con fucniones de variables globables (privadas en el formulario)
    Dim pServidor As String = ""
    ''' <summary>
    ''' The server and database names are passed to every oMantPYS call, database first and server
    ''' second.
    ''' </summary>
    Dim pBaseDeDatos As String = ""
    ''' <summary>
    ''' Sent as the author of saves and updates; it is not used for lookups or deletes.
    ''' </summary>
    Dim pNombreDeUsuario As String = ""
    Dim pCategoria As String = ""
    Dim pProcesoDeOperacion As Integer = 0

    Dim oMantPYS As New clsALVIVIO.clsMantProductosYServicios
    Dim oProcGrales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Holds the reader from the latest lookup; each search in waiting mode replaces it.
    ''' </summary>
    Dim rsCategorias As OleDb.OleDbDataReader = Nothing

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The button and the Enter key in tbCategoria both go through btnAceptarClick, so they
        ' always behave the same.
        Call btnAceptarClick()
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideo As New clsVideoTutorial.clsVideoTutorial
        oVideo.Video = "https://www.youtube.com/watch?v=Y_RIdZmjSuo"
        oVideo.VideoTutorial()
    End Sub

    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus
        ' The field turns yellow on focus, and LostFocus below sets it back to the system Control
        ' color, so the field being edited stands out.
        Call oProcGrales.PintaFondoDelObjeto(sender, Drawing.Color.Yellow, False)
    End Sub

    Private Sub tbCategoria_GotFocus(sender As Object, e As EventArgs) Handles tbCategoria.GotFocus
        Call oProcGrales.PintaFondoDelObjeto(sender, Drawing.Color.Yellow, False)
    End Sub

    Private Sub tbCategoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCategoria.KeyPress
        ' The key is uppercased before Asc, so lower and upper case letters give the same code to
        ' the filter below.
        Dim iTecla As Int16 = Asc(UCase(e.KeyChar))

        ' Enter (13) runs the accept action and never reaches the character filter.
        If iTecla = 13 Then
            Call btnAceptarClick()
            Exit Sub
        End If

        iTecla = oProcGrales.SoloLetrasYNumeros(iTecla, False, True, True, False)
        ' When the filter returns zero, the key is marked handled, so the character is not typed.
        If iTecla = 0 Then e.Handled = True
    End Sub

    Private Sub tbCategoria_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCategoria.KeyDown
        Dim iTecla As Int16 = e.KeyCode
    End Sub

    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus
        Call oProcGrales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Control, False)
    End Sub

    Private Sub tbCategoria_LostFocus(sender As Object, e As EventArgs) Handles tbCategoria.LostFocus
        Call oProcGrales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Control, False)
    End Sub

    Private Sub btnAceptarClick()
        '... Determinar el proceso de operacion actual
        If pProcesoDeOperacion = EnEspera Then

            '... Buscar un registro
            If tbCategoria.Text.Trim.Length > 0 Then

                ' The search uses the untrimmed text; the trim above only decides whether a search
                ' is made at all.
                rsCategorias = oMantPYS.ConsultaCategoriaPYS(pBaseDeDatos, pServidor, tbCategoria.Text)
                If rsCategorias.HasRows Then
                    Call MoverDatosRsAFormulario(rsCategorias)
                    ' After a successful lookup, every input is locked; InicializarControl then
                    ' unlocks what its mode needs right after this call returns.
                    Call ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    tbCategoria.Focus()
                End If
                rsCategorias.Close()
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
                tbCategoria.Focus()
            End If

        ElseIf pProcesoDeOperacion = AgregandoRegistro Then 'Variable pProcesoDeOperacion = 2 Agregando Registro
            ' Validation shows its own message, so a false result just leaves the form open for
            ' correction.
            If Me.ValidarInformacionIntroducida Then

                '... Grabar el registro
                If Me.GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then 'Variable pProcesoDeOperacion = 3 Modificando Registro
            If Me.ValidarInformacionIntroducida Then
                ' RegrabarRegistro has no declared return type, so it returns Object; CLng turns
                ' its 0 or 1 into a number for the comparison.
                If CLng(Me.RegrabarRegistro()) > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 8 Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then 'Variable pProcesoDeOperacion=4 Borrando Registro
            ' A delete runs only after the confirmation inside btnBorrarClick.
            Call btnBorrarClick()
        End If
    End Sub

    Private Sub btnBorrarClick()
        ' DefaultButton2 makes No the default answer, so pressing Enter at the prompt does not
        ' delete.
        Select Case MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
                            "Esto podría llevarse algo de tiempo" & vbCrLf &
                            "desea continuar con la operación...?",
                           MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
                           "BORRAR REGISTRO")
            Case vbYes 'Si desea continuar
                ProcesoDeOperacion = BorrandoRegistro
                ' BorrarRegistro returns 0 on success, the opposite of the save functions, which
                ' return 1 on success.
                Select Case BorrarRegistro()
                    Case 0
                        MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                        RaiseEvent CerrarElControl()
                    Case -2147217900
                        MsgBox("El registro tiene relacion con otras tablas." & vbCrLf &
                               "Debe borrar primero los registros relacionados",
                               MsgBoxStyle.Critical, "BORRAR REGISTRO")
                        ' For this result, the controls are locked and the mode goes back to
                        ' waiting.
                        Call ControlesEnOperacion()
                        ProcesoDeOperacion = EnEspera
                    ' For any other result, the mode stays at delete and the control stays open,
                    ' so accepting again retries the delete.
                    Case Else
                        MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.",
                               MsgBoxStyle.Critical, "BORRAR REGISTRO")
                End Select
        End Select
    End Sub

    Private Sub ControlesAgrega()
        tbCategoria.Enabled = True
        tbDescripcion.Enabled = True
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' In modify mode, the code cannot be edited because it identifies the record being updated;
    ''' only the description can change.
    ''' </summary>
    Private Sub ControlesModifica()
        tbCategoria.Enabled = False
        tbDescripcion.Enabled = True
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' In delete mode, only the accept button stays enabled, so the record is shown but cannot be
    ''' edited.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbCategoria.Enabled = False
        tbDescripcion.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesEnOperacion()
        tbCategoria.Enabled = False
        tbDescripcion.Enabled = False
        btnAceptar.Enabled = False
    End Sub

    Private Sub ControlesInicioOperacion()
        ' Starting state: only the code can be typed, for a lookup, and the fields shown from the
        ' last lookup are cleared.
        tbCategoria.Enabled = True 'SOLO DEBE DE DEHABILITARSE LA LLAVE PRIMARIA
        tbCategoria.Text = ""
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        btnAceptar.Enabled = True
        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub

    ''' <summary>
    ''' Call this after the properties are set. It always clears the form first, and in waiting mode
    ''' it stops there.
    ''' </summary>
    Public Sub InicializarControl()
        Call ControlesInicioOperacion()

        'Verificar la propiedad pProcesoDeOperacion
        If pProcesoDeOperacion = EnEspera Then Exit Sub

        If pProcesoDeOperacion = AgregandoRegistro Then  'Variable pProcesoDeOperacion = 2 Agregando Registro
            Call ControlesAgrega()
            tbCategoria.Text = ""
            tbCategoria.Select()
            tbCategoria.Focus()

        ElseIf pProcesoDeOperacion = ModificandoRegistro Then 'Variable pProcesoDeOperacion = 3 Modificando Registro
            tbCategoria.Text = pCategoria
            ' The mode is switched to waiting for a moment so that btnAceptarClick runs a lookup
            ' by pCategoria and fills the fields. It is then restored, so the next accept saves
            ' instead of searching. If no record is found, a message is shown, but the modify
            ' controls are still enabled.
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()
            Call ControlesModifica()
            pProcesoDeOperacion = ModificandoRegistro

        ElseIf pProcesoDeOperacion = 8 Then
            ' Same lookup-then-restore pattern as modify, but with the delete layout, so accept in
            ' mode 8 just closes the control.
            tbCategoria.Text = pCategoria
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()
            Call ControlesBorrar()
            pProcesoDeOperacion = 8

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then 'Variable pProcesoDeOperacion = 4 Borrando Registro
            tbCategoria.Text = pCategoria
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()
            Call ControlesBorrar()
            ' Restored with the literal 4, which equals BorrandoRegistro, so the next accept asks
            ' to delete.
            pProcesoDeOperacion = 4
        End If
    End Sub

    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDb.OleDbDataReader)
        ' Only the first row is read; the caller has already checked HasRows.
        rsData.Read()
        tbCategoria.Text = rsData("Categoria").ToString.Trim
        tbDescripcion.Text = rsData("Descripcion").ToString.Trim
        ' Usuario and FechaActualizacion can be null, and a null shows as an empty box.
        If Not CBool(IsDBNull(rsData("Usuario"))) Then
            tbUsuario.Text = rsData("Usuario")
        Else
            tbUsuario.Text = ""
        End If

        If Not CBool(IsDBNull(rsData("FechaActualizacion"))) Then
            ' Shown with the day first, the month second and a four-digit year, which differs from
            ' the year-first MascaraFechaAMD constant.
            tbFecha.Text = Format(CDate(rsData("FechaActualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If

    End Sub

    Private Function BorrarRegistro() As Integer
        Dim iRegBorrados As Integer = 0
        Dim rsBorrarRegistro As OleDb.OleDbDataReader = Nothing

        rsBorrarRegistro = oMantPYS.BorrarCategoriaPYS(pBaseDeDatos, pServidor, tbCategoria.Text)

        ' A reader with no rows and a result other than "OK" are both reported as failure (1).
        If rsBorrarRegistro.HasRows Then
            rsBorrarRegistro.Read()
            If rsBorrarRegistro("Resultado") = "OK" Then
                iRegBorrados = 0
            Else
                iRegBorrados = 1
            End If
        Else
            iRegBorrados = 1
        End If

        rsBorrarRegistro.Close()
        Return iRegBorrados
    End Function

    Private Function GrabarRegistro() As Integer
        Dim iRegGrabados As Integer = 0
        Dim rsGrabaRegistro As OleDb.OleDbDataReader = Nothing

        ' The code and the description are trimmed before saving, so the code shown in the success
        ' message matches what was stored.
        rsGrabaRegistro = oMantPYS.GrabarCategoriaPYS(pBaseDeDatos,
                                                      pServidor,
                                                      tbCategoria.Text.Trim(),
                                                      tbDescripcion.Text.Trim(),
                                                      pNombreDeUsuario)

        If rsGrabaRegistro.HasRows Then
            rsGrabaRegistro.Read()
            If rsGrabaRegistro("Resultado") = "OK" Then
                MsgBox("El registro se grabo con el codigo " + tbCategoria.Text.Trim, MsgBoxStyle.Information, "REGISTRO GRABADO")
                ' One is returned only for "OK"; every failure path has already shown its own
                ' message, so the caller only checks whether the result is greater than zero.
                iRegGrabados = 1
            Else
                MsgBox("Ha ocurrido un error al grabar la categoria. Notifique a su administrador del sistema.",
                       MsgBoxStyle.Critical, "ERROR AL REGISTRAR CATEGORIA")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar la categoria. Notifique a su administrador del sistema.",
                   MsgBoxStyle.Critical, "ERROR AL REGISTRAR CATEGORIA")
        End If

        rsGrabaRegistro.Close()
        Return iRegGrabados
    End Function

    Private Function RegrabarRegistro()
        Dim iRegReGrabados As Integer = 0
        Dim rsRegrabaRegistro As OleDb.OleDbDataReader = Nothing

        rsRegrabaRegistro = oMantPYS.RegrabarCategoriaPYS(pBaseDeDatos,
                                                         pServidor,
                                                         tbCategoria.Text,
                                                         tbDescripcion.Text.Trim(),
                                                         pNombreDeUsuario)

        If rsRegrabaRegistro.HasRows Then
            rsRegrabaRegistro.Read()
            If rsRegrabaRegistro("Resultado") = "OK" Then
                iRegReGrabados = 1
                ' For example, a stored result of "OK" sets 1, and btnAceptarClick then raises
                ' CerrarElControl.
                MsgBox("El registro [" + tbCategoria.Text.Trim + "] se actualizo correctamente.",
                       MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar la categoria. Notifique a su administrador del sistema.",
                       MsgBoxStyle.Critical, "ERROR AL REGISTRAR CATEGORIA")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar la categoria. Notifique a su administrador del sistema.",
                   MsgBoxStyle.Critical, "ERROR AL REGISTRAR CATEGORIA")
        End If

        rsRegrabaRegistro.Close()
        Return iRegReGrabados
    End Function

    Private Function ValidarInformacionIntroducida() As Boolean
        Dim bAutorizado As Boolean = True

        ' Spaces are ignored, so a box holding only spaces is rejected as empty. The description is checked
        ' only if the category passed, so at most one message is shown.
        If Len(tbCategoria.Text.Trim()) = 0 Then
            MsgBox("Debe especificar una categoria", MsgBoxStyle.Exclamation, "CATEGORIA")
            bAutorizado = False
        End If

        If bAutorizado Then
            If Len(tbDescripcion.Text.Trim()) = 0 Then
                MsgBox("Debe especificar una descripcion", MsgBoxStyle.Exclamation, "DESCRIPCION DE CATEGORIA")
                bAutorizado = False
            End If
        End If

        Return bAutorizado
    End Function


End Class
