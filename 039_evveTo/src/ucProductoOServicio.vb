Imports System.Data.OleDb
Imports clsAVI7N
Imports clsProcGenerales
''' <summary>
''' Maintains one product or service record according to a mode number the host sets in
''' ProcesoDeOperacion, along with the server, database, code, category, subcategory and user,
''' before calling InicializarControl. The Aceptar button, or Enter in the code or description box,
''' runs btnAceptarClick, which branches on that mode: 0 looks the code up and fills the form, 2
''' inserts, 3 updates, 4 asks and then deletes, and 8 only closes. Every database call goes through
''' clsMantProductosYServicios and returns a reader whose Resultado column must read OK. When an
''' operation finishes, the CerrarElControl event tells the host to remove the control.
''' </summary>
Public Class ucProductoOServicio

    ''' <summary>
    ''' Raised after a successful save, update or delete, after a declined delete, and in mode 8;
    ''' the host decides what closing means.
    ''' </summary>
    Public Event CerrarElControl()

    Dim LlenandoCombos As Boolean = False

    Dim pServidor As String = Nothing
    Dim pBaseDeDatos As String = Nothing
    Dim pCodigo As String = Nothing
    Dim pCategoria = Nothing
    Dim pSubCategoria = Nothing
    Dim pUsuario As String = Nothing
    ''' <summary>
    ''' Mode selector read by btnAceptarClick and InicializarControl: 0 lookup, 2 add, 3 modify, 4
    ''' delete, 8 view only.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer
    ''' <summary>
    ''' Data access object used by every lookup, insert, update and delete; this one instance serves
    ''' the control for its whole lifetime.
    ''' </summary>
    Dim oMantPYS As New clsALVIVIO.clsMantProductosYServicios
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim ProcesarPorCombo As Boolean = False


    ''' <summary>
    ''' These write-only settings must be assigned before InicializarControl, which reads pCodigo,
    ''' pCategoria and pSubCategoria at once.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Codigo As String
        Set(value As String)
            pCodigo = value
        End Set
    End Property
    ''' <summary>
    ''' Untyped, so any value can be assigned; in add mode it is shown as text in the read-only
    ''' category box.
    ''' </summary>
    Public WriteOnly Property Categoria
        Set(value)
            pCategoria = value
        End Set
    End Property
    Public WriteOnly Property SubCategoria
        Set(value)
            pSubCategoria = value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        oVideoTutorial.Video = "https://www.youtube.com/watch?v=82axVlRFSTE"
        oVideoTutorial.VideoTutorial()
        oVideoTutorial = Nothing
    End Sub

    ''' <summary>
    ''' Highlights the field being edited and selects its text so typing replaces it; errors from
    ''' the painting helper are ignored so a focus change never fails.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbCodigo.GotFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter in the description box acts like pressing Aceptar, so the current mode's action runs
    ''' without the mouse.
    ''' </summary>
    Private Sub tbDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbDescripcion.KeyPress
        If Asc(UCase(Chr(Asc(UCase(e.KeyChar))))) = Keys.Enter Then
            btnAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub tbCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCodigo.KeyPress
        If Asc(UCase(e.KeyChar)) = Keys.Enter Then
            btnAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub ucProductoOServicio_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Restores the normal window background that was set to yellow on focus.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbCodigo.LostFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when the delete reports OK, 1 when Resultado holds anything else and 2 when no row
    ''' comes back; btnBorrarClick treats only 0 as success.
    ''' </summary>
    Private Function BorrarProductoOServicio() As Integer
        BorrarProductoOServicio = 0

        Dim rs As OleDbDataReader = Nothing
        ' A blank code is sent to the data layer as Nothing rather than as trimmed text.
        Dim vCodigo = Nothing

        If tbCodigo.Text.Trim.Length > 0 Then
            vCodigo = tbCodigo.Text.Trim
        End If

        rs = oMantPYS.BorrarProductoYServicios(pBaseDeDatos, pServidor, vCodigo)

        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") <> "OK" Then
                BorrarProductoOServicio = 1
                MsgBox("Ha ocurrido un error al borrar el producto o servicio. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "PRODUCO O SERVICIO NO ACTUALIZADO")
            End If
        Else
            BorrarProductoOServicio = 2
            MsgBox("Ha ocurrido un error al borrar el producto o servicio. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "PRODUCO O SERVICIO NO ACTUALIZADA")
        End If
        rs.Close()

    End Function
    ''' <summary>
    ''' Inserts the record and returns 1 on success and 0 on failure, the opposite convention from
    ''' BorrarProductoOServicio; btnAceptarClick closes the control only on a positive result.
    ''' </summary>
    Private Function GrabarProductoOServicio() As Integer
        GrabarProductoOServicio = 1

        Dim rs As OleDbDataReader = Nothing
        Dim vCodigo = Nothing
        Dim vDescripcion = Nothing
        Dim vCategoria = Nothing
        Dim vSubCategoria = Nothing


        If tbCodigo.Text.Trim.Length > 0 Then
            vCodigo = tbCodigo.Text.Trim
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            vDescripcion = tbDescripcion.Text.Trim
        End If
        ' Category and subcategory are sent as trimmed text even when empty, whereas a blank code
        ' or description stays Nothing.
        If tbCategoria.Text.Trim.Length >= 0 Then
            vCategoria = tbCategoria.Text.Trim
        End If
        If tbSubCategoria.Text.Trim.Length >= 0 Then
            vSubCategoria = tbSubCategoria.Text.Trim
        End If


        rs = oMantPYS.GrabarProductosYServicios(pBaseDeDatos, pServidor, vCodigo, vDescripcion, vCategoria, vSubCategoria, pUsuario)

        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") = "OK" Then
                ' vCodigo is set here because btnAceptarClick calls this only after validation has
                ' required a non-blank code.
                MsgBox("El producto o servicio ha sido registrado con el código [" & vCodigo.Trim & "]", MsgBoxStyle.Exclamation, "PRODUCTO O SERVICIO REGISTRADO")
            Else
                MsgBox("Ha ocurrido un error al registrar el producto o servicio. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "PRODUCTO O SERVICIO NO REGISTRADO")
                GrabarProductoOServicio = 0
            End If
        Else
            MsgBox("Ha ocurrido un error al registrar el producto o servicio. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "PRODUCTO O SERVICIO NO REGISTRADO")
            GrabarProductoOServicio = 0
        End If
        rs.Close()

    End Function
    ''' <summary>
    ''' Same flow as GrabarProductoOServicio but calls the update routine; returns 1 on success and
    ''' 0 otherwise.
    ''' </summary>
    Private Function RegrabarProductoOServicio() As Integer
        RegrabarProductoOServicio = 1

        Dim rs As OleDbDataReader = Nothing
        Dim vCodigo = Nothing
        Dim vDescripcion = Nothing
        Dim vCategoria = Nothing
        Dim vSubCategoria = Nothing


        If tbCodigo.Text.Trim.Length > 0 Then
            vCodigo = tbCodigo.Text.Trim
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            vDescripcion = tbDescripcion.Text.Trim
        End If
        If tbCategoria.Text.Trim.Length >= 0 Then
            vCategoria = tbCategoria.Text.Trim
        End If
        If tbSubCategoria.Text.Trim.Length >= 0 Then
            vSubCategoria = tbSubCategoria.Text.Trim
        End If


        rs = oMantPYS.RegrabarProductosYServicios(pBaseDeDatos, pServidor, vCodigo, vDescripcion, vCategoria, vSubCategoria, pUsuario)

        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") = "OK" Then
                MsgBox("El producto o servicio ha sido actualizada con el código [" & vCodigo.Trim & "]", MsgBoxStyle.Exclamation, "PRODUCTO O SERVICIO REGISTRADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar el producto o servicio. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "PRODUCTO O SERVICIO NO REGISTRADO")
                RegrabarProductoOServicio = 0
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el producto o servicio. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "PRODUCTO O SERVICIO NO REGISTRADO")
            RegrabarProductoOServicio = 0
        End If
        rs.Close()

    End Function
    ''' <summary>
    ''' Checks the code, then the description, and stops at the first failure so the user sees one
    ''' message per attempt; only the description check moves focus to its box.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        ValidarInformacionIntroducida = True

        If Len(tbCodigo.Text.Trim) = 0 Then
            MsgBox("Debe especificar un código", MsgBoxStyle.Information, "CODIGO")
            ValidarInformacionIntroducida = False
        End If


        If ValidarInformacionIntroducida AndAlso Len(tbDescripcion.Text.Trim) = 0 Then
            MsgBox("Debe especificar una descripcion para la sub categoria", MsgBoxStyle.Information, "DESCRIPCION")
            tbDescripcion.Select()
            tbDescripcion.Focus()
            ValidarInformacionIntroducida = False
        End If

    End Function
    ''' <summary>
    ''' Runs the action for the current mode. In lookup mode a missing row leaves the fields
    ''' unchanged and returns focus to the code box, while a found row fills the fields and locks
    ''' code and description.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rs As OleDbDataReader = Nothing
        Dim vCodigo = Nothing
        If tbCodigo.Text.Trim.Length > 0 Then
            vCodigo = tbCodigo.Text.Trim
        End If

        If pProcesoDeOperacion = 0 Then
            'buscamos el codigo
            rs = oMantPYS.ConsultaProductosYServicios(pBaseDeDatos, pServidor, vCodigo)
            If rs.HasRows Then
                ' MoverDatosRsAlFormulario advances to the first row itself, so HasRows must be
                ' checked before it is called.
                MoverDatosRsAlFormulario(rs)
                ControlesEnOperacion()
            Else
                MsgBox("No se ha encontrado el código solicitado.", MsgBoxStyle.Exclamation, "CODIGO NO ENCONTRADO")
                tbCodigo.Select()
                tbCodigo.Focus()
            End If
            rs.Close()

        ElseIf pProcesoDeOperacion = 2 Then
            If ValidarInformacionIntroducida() Then
                If GrabarProductoOServicio() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then
            If ValidarInformacionIntroducida() Then
                If RegrabarProductoOServicio() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 8 Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = 4 Then
            ' btnBorrarClick also returns 0 when the user answers No, so declining the prompt
            ' closes the control as well.
            If btnBorrarClick() = 0 Then RaiseEvent CerrarElControl()

        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button; only Yes reaches the delete.
    ''' </summary>
    Private Function btnBorrarClick() As Integer
        btnBorrarClick = 0
        If MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
                  "Esto podría llevarse algo de tiempo" & vbCrLf &
                  "desea continuar con la operación...?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO") = MsgBoxResult.Yes Then

            btnBorrarClick = BorrarProductoOServicio()

            ' A result equal to this value gets the related-records message and no success
            ' message; any other nonzero result shows only the message BorrarProductoOServicio has
            ' already given.
            If btnBorrarClick = -2147217900 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbCrLf &
                       "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
            Else
                If btnBorrarClick = 0 Then
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                End If

            End If
        End If
    End Function

    Private Sub btnCancelarClick()
        RaiseEvent CerrarElControl()
    End Sub

    ''' <summary>
    ''' Switches to update mode through the ProcesoDeOperacion property, so the next Aceptar runs
    ''' RegrabarProductoOServicio with only the description editable.
    ''' </summary>
    Private Sub btnModificarClick()
        ProcesoDeOperacion = 3

        ControlesModifica()
        tbDescripcion.Focus()
    End Sub

    ''' <summary>
    ''' Switches to add mode with the category context filled in and an empty code for the user to
    ''' type.
    ''' </summary>
    Private Sub btnNuevoClick()
        ControlesAgregaRegistro()
        tbCodigo.Text = ""

        ProcesoDeOperacion = 2
        tbCodigo.Select()
        tbCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Category and subcategory come from the host because their boxes are read-only.
    ''' </summary>
    Private Sub ControlesAgregaRegistro()
        tbCodigo.Enabled = True
        tbDescripcion.Enabled = True
        tbCategoria.Text = pCategoria
        tbSubCategoria.Text = pSubCategoria
    End Sub
    Public Sub ControlesBorrar()
        tbCodigo.Enabled = False
        tbDescripcion.Enabled = False
    End Sub

    Public Sub ControlesInicioOperacion()

        LimpiarCampos()

    End Sub

    Public Sub ControlesEnOperacion()
        tbCodigo.Enabled = False
        tbDescripcion.Enabled = False
    End Sub

    Public Sub ControlesModifica()
        tbCodigo.Enabled = False
        tbDescripcion.Enabled = True
    End Sub

    ''' <summary>
    ''' Prepares the form for the mode the host set. Modes 3, 4 and 8 switch to 0 for a moment so
    ''' that btnAceptarClick looks up pCodigo, then restore the mode; without the restore, the next
    ''' Aceptar would repeat the lookup instead of updating, deleting or closing.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()
        'mantener información y proceder depende el proceso de opercion

        If pProcesoDeOperacion = 0 Then

        ElseIf pProcesoDeOperacion = 2 Then
            ControlesAgregaRegistro()
            tbCodigo.Text = ""
            tbCodigo.Select()
            tbCodigo.Focus()
        ElseIf pProcesoDeOperacion = 3 Then

            tbCodigo.Text = pCodigo
            pProcesoDeOperacion = 0
            btnAceptarClick()

            ' Called after the lookup because the lookup branch disables the description box,
            ' which modify mode must reopen.
            ControlesModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 8 Then

            tbCodigo.Text = pCodigo
            pProcesoDeOperacion = 0
            btnAceptarClick()

            ControlesBorrar()
            pProcesoDeOperacion = 8
        ElseIf pProcesoDeOperacion = 4 Then
            tbCodigo.Text = pCodigo
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 4

        End If
    End Sub

    Private Sub LimpiarCampos()
        tbCodigo.Text = ""
        tbDescripcion.Text = ""
        tbCategoria.Text = ""
        tbSubCategoria.Text = ""
        tbUsuario.Text = ""
        tbFechaActualizacion.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the first row and copies its columns into the boxes; description, user and date are
    ''' trimmed, while code, category and subcategory are assigned as returned.
    ''' </summary>
    Private Sub MoverDatosRsAlFormulario(rsPOS As OleDbDataReader)

        rsPOS.Read()

        tbCodigo.Text = rsPOS!Codigo
        tbDescripcion.Text = rsPOS!Descripcion.ToString.Trim
        tbCategoria.Text = rsPOS!Categoria
        tbSubCategoria.Text = rsPOS!SubCategoria
        tbUsuario.Text = rsPOS!Usuario.ToString.Trim
        tbFechaActualizacion.Text = rsPOS!FechaActualizacion.ToString.Trim

    End Sub


End Class
