Imports clsALVIVIO

''' <summary>
''' Keeps one subcategory record under a category chosen by the host, in an operation mode the host
''' sets before it calls InicializarControl. The host passes server, database, user, category and
''' subcategory through write-only properties. For modify, print and delete, InicializarControl
''' switches to query mode so btnAceptarClick loads the record, then restores the real mode. After
''' that, the accept button or Enter in an editable box runs the action for that mode: query fills
''' the fields, add and modify validate and save, and delete asks first and then removes the record.
''' A successful action raises CerrarElControl.
''' </summary>
Public Class ucSubCategoria
    ''' <summary>
    ''' Raised when the panel's work is done: after a successful save or delete, on accept in print
    ''' mode, and from btnCancelarClick.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' Server and database name go to every clsMantProductosYServicios call. Set them before
    ''' InicializarControl whenever the mode needs a lookup.
    ''' </summary>
    Private pServidor As String
    Private pBaseDeDatos As String
    ''' <summary>
    ''' Sent as the user who made the change when a record is inserted or updated.
    ''' </summary>
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' Category code shown read-only in tbCategoria. Grabar and Regrabar send this field, not the
    ''' text box contents.
    ''' </summary>
    Private pCategoria As Object = Nothing
    Private pCategoriaDescripcion As Object = Nothing
    ''' <summary>
    ''' Subcategory code to load in modify, print and delete modes. Add mode ignores it.
    ''' </summary>
    Private pSCategoria As Object = Nothing
    ''' <summary>
    ''' Current mode, compared with clsMantProductosYServicios.OpcionMenu values. InicializarControl
    ''' sets it to Consultar for a moment while it loads a record.
    ''' </summary>
    Private pProcesoDeOperacion As Integer
    Dim oConsCategorias As New clsALVIVIO.clsMantProductosYServicios
    ''' <summary>
    ''' Runs every query, insert, update and delete here. Each call returns an OleDbDataReader that
    ''' the caller checks for rows and a Resultado column.
    ''' </summary>
    Dim oMantSCategorias As New clsALVIVIO.clsMantProductosYServicios
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private ProcesarPorCombo As Boolean

    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Typed Object so the host can pass a database value directly. InicializarControl assigns it
    ''' straight to a Text property.
    ''' </summary>
    Public WriteOnly Property Categoria() As Object
        Set(value As Object)
            pCategoria = value
        End Set
    End Property

    Public WriteOnly Property CategoriaDescripcion() As Object
        Set(value As Object)
            pCategoriaDescripcion = value
        End Set
    End Property

    Public WriteOnly Property SCategoria() As Object
        Set(value As Object)
            pSCategoria = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this only stores the mode. Call InicializarControl afterwards to apply it to the
    ''' fields.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Routes the click to btnAceptarClick, which the Enter key handlers also reach through this
    ''' handler.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Opens the help video through clsVideoTutorial at an address fixed here.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideo As New clsVideoTutorial.clsVideoTutorial
        oVideo.Video = "https://www.youtube.com/watch?v=1PqHviBLsTI"
        oVideo.VideoTutorial()
    End Sub

    ''' <summary>
    ''' Shared by the two editable boxes. On entry it paints the background yellow and selects the
    ''' whole text, so typing replaces the old value. sender is late-bound, and any failure is
    ''' swallowed so a focus change never throws.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbSubCategoria.GotFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter (character code 13) in the description runs the accept action. UCase and Chr leave
    ''' code 13 unchanged, so the test amounts to a plain Enter check.
    ''' </summary>
    Private Sub tbDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbDescripcion.KeyPress
        If Asc(UCase(Chr(Asc(UCase(e.KeyChar))))) = 13 Then
            btnAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the code box runs accept too. In query mode that looks up the code just typed.
    ''' </summary>
    Private Sub tbSubCategoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbSubCategoria.KeyPress
        If Asc(UCase(e.KeyChar)) = 13 Then
            btnAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Puts back the normal window background when focus leaves.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbSubCategoria.LostFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the row for the current category and subcategory text. It returns 0 when the first
    ''' row's Resultado is "OK", 1 for any other value, and 2 when no row comes back. Both error
    ''' cases show their message here.
    ''' </summary>
    Private Function BorrarSubCategoria() As Integer
        Dim Resultado As Integer = 0
        Dim ordSubCat As OleDb.OleDbDataReader = Nothing
        Dim vCategoria As Object = Nothing
        Dim vSubCategoria As Object = Nothing
        Dim vDescripcion As Object = Nothing

        ' A blank box stays Nothing, so the library gets no value instead of an empty string.
        If Me.tbCategoria.Text.Trim.Length > 0 Then
            vCategoria = Me.tbCategoria.Text.Trim
        End If

        If Me.tbSubCategoria.Text.Trim.Length > 0 Then
            vSubCategoria = Me.tbSubCategoria.Text.Trim
        End If

        ordSubCat = oMantSCategorias.BorrarSubCategoriaPYS(pBaseDeDatos, pServidor, vCategoria, vSubCategoria)

        If ordSubCat.HasRows Then
            ordSubCat.Read()
            ' Success leaves Resultado at 0. btnBorrarClick shows the confirmation message.
            If ordSubCat.Item("Resultado") = "OK" Then
            Else
                Resultado = 1
                MsgBox("Ha ocurrido un error al actualizar la subcategoria. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "SUB-CATEGORIA NO ACTUALIZADA")
            End If
        Else
            Resultado = 2
            MsgBox("Ha ocurrido un error al actualizar la sub categoria. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "SUB-CATEGORIA NO ACTUALIZADA")
        End If
        ordSubCat.Close()

        Return Resultado
    End Function

    ''' <summary>
    ''' Inserts a new subcategory. Unlike BorrarSubCategoria, it returns 1 on success and 0 on
    ''' failure, so callers test for &gt; 0. The category sent is pCategoria from the host.
    ''' </summary>
    Private Function GrabarSubCategoria() As Integer
        Dim Resultado As Integer = 1
        Dim ordSubC As OleDb.OleDbDataReader = Nothing
        Dim vCategoria As Object = Nothing
        Dim vSubCategoria As Object = Nothing
        Dim vDescripcion As Object = Nothing

        If Me.tbCategoria.Text.Trim.Length > 0 Then
            vCategoria = Me.tbCategoria.Text.Trim
        End If

        If Me.tbSubCategoria.Text.Trim.Length > 0 Then
            vSubCategoria = Me.tbSubCategoria.Text.Trim
        End If

        If Me.tbDescripcion.Text.Trim.Length > 0 Then
            vDescripcion = Me.tbDescripcion.Text.Trim
        End If

        ordSubC = oMantSCategorias.GrabarSubCategoriaPYS(pBaseDeDatos, pServidor, pCategoria, vSubCategoria, vDescripcion, pUsuario)

        If ordSubC.HasRows Then
            ordSubC.Read()
            If ordSubC.Item("Resultado") = "OK" Then
                MsgBox("La sub categoria ha sido registrada con el código [" + Me.tbSubCategoria.Text.Trim + "]", MsgBoxStyle.Exclamation, "SUB-CATEGORIA REGISTRADA")
            Else
                MsgBox("Ha ocurrido un error al registrar la sub categoria. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "SUB-CATEGORIA NO REGISTRADA")
                Resultado = 0
            End If
        Else
            MsgBox("Ha ocurrido un error al registrar la sub categoria. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "SUB-CATEGORIA NO REGISTRADA")
            Resultado = 0
        End If
        ordSubC.Close()

        Return Resultado
    End Function

    ''' <summary>
    ''' Updates the existing subcategory's description. It uses the same arguments and return rule
    ''' as GrabarSubCategoria; only the library call and the messages differ.
    ''' </summary>
    Private Function RegrabarSubCategoria() As Integer
        Dim Resultado As Integer = 1
        Dim ordSubC As OleDb.OleDbDataReader = Nothing
        Dim vCategoria As Object = Nothing
        Dim vSubCategoria As Object = Nothing
        Dim vDescripcion As Object = Nothing

        If Me.tbCategoria.Text.Trim.Length > 0 Then
            vCategoria = Me.tbCategoria.Text.Trim
        End If

        If Me.tbSubCategoria.Text.Trim.Length > 0 Then
            vSubCategoria = Me.tbSubCategoria.Text.Trim
        End If

        If Me.tbDescripcion.Text.Trim.Length > 0 Then
            vDescripcion = Me.tbDescripcion.Text.Trim
        End If

        ordSubC = oMantSCategorias.RegrabarSubCategoriaPYS(pBaseDeDatos, pServidor, pCategoria, vSubCategoria, vDescripcion, pUsuario)

        If ordSubC.HasRows Then
            ordSubC.Read()
            If ordSubC.Item("Resultado") = "OK" Then
                MsgBox("La sub categoria ha sido actualizada con el código [" + Me.tbSubCategoria.Text.Trim + "]", MsgBoxStyle.Exclamation, "SUB-CATEGORIA REGISTRADA")
            Else
                MsgBox("Ha ocurrido un error al actualizar la sub categoria. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "SUB-CATEGORIA NO REGISTRADA")
                Resultado = 0
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar la sub categoria. Notifique a su administrador del sistema.", MsgBoxStyle.Exclamation, "SUB-CATEGORIA NO REGISTRADA")
            Resultado = 0
        End If
        ordSubC.Close()

        Return Resultado
    End Function

    ''' <summary>
    ''' Checks the three required fields in order and stops at the first blank one. It shows one
    ''' message and moves focus to that box; category gets no focus step because it is read-only.
    ''' Example: code "A1" with a blank description shows only the description message and returns
    ''' False.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Resultado As Boolean = True

        If Len(Me.tbCategoria.Text.Trim) = 0 Then
            MsgBox("Debe especificar una categoria", MsgBoxStyle.Information, "CATEGORIA")
            Resultado = False
        End If

        If Resultado AndAlso (Len(Me.tbSubCategoria.Text.Trim) = 0) Then
            MsgBox("Debe especificar una sub categoria", MsgBoxStyle.Information, "SUB-CATEGORIA")
            Me.tbSubCategoria.Select()
            Me.tbSubCategoria.Focus()
            Resultado = False
        End If

        If Resultado AndAlso (Len(Me.tbDescripcion.Text.Trim) = 0) Then
            MsgBox("Debe especificar una descripcion para la sub categoria", MsgBoxStyle.Information, "DESCRIPCION")
            Me.tbDescripcion.Select()
            Me.tbDescripcion.Focus()
            Resultado = False
        End If

        Return Resultado
    End Function

    ''' <summary>
    ''' Branches on pProcesoDeOperacion. Query loads the matching record. Add and modify validate,
    ''' save, and close when the save returns &gt; 0. Print closes at once. Delete closes when
    ''' btnBorrarClick returns 0, which also happens when the user declines the confirmation.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim ordSubC As OleDb.OleDbDataReader = Nothing
        Dim vCategoria As Object = Nothing
        Dim vSubCategoria As Object = Nothing

        If Me.tbCategoria.Text.Trim.Length > 0 Then
            vCategoria = Me.tbCategoria.Text.Trim
        End If

        If Me.tbSubCategoria.Text.Trim.Length > 0 Then
            vSubCategoria = Me.tbSubCategoria.Text.Trim
        End If

        If pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Consultar Then
            ordSubC = oMantSCategorias.ConsultaSubCategoriaPYS(pBaseDeDatos, pServidor, vCategoria, vSubCategoria)

            ' On a miss the fields stay enabled and focus goes back to the code box so another
            ' code can be tried.
            If ordSubC.HasRows Then
                MoverDatosRsAlFormulario(ordSubC)
                ControlesEnOperacion()
            Else
                MsgBox("No se ha encontrado la sub categoria solicitada.", MsgBoxStyle.Exclamation, "SUB-CATEGORIA NO ENCONTRADA")
                Me.tbSubCategoria.Select()
                Me.tbSubCategoria.Focus()
            End If
            ordSubC.Close()

        ElseIf pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Agregar Then
            If ValidarInformacionIntroducida() Then
                If GrabarSubCategoria() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Modificar Then
            If ValidarInformacionIntroducida() Then
                If RegrabarSubCategoria() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Imprimir Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Borrar Then
            If btnBorrarClick() = 0 Then
                RaiseEvent CerrarElControl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button. On Yes it runs BorrarSubCategoria and
    ''' shows the success message for 0. It returns that result, or 0 when the user answers No.
    ''' </summary>
    Private Function btnBorrarClick() As Integer
        Dim Resultado As Integer = 0

        If MsgBox("El registro será eliminado de la base de datos" _
                    & vbCrLf & vbCrLf _
                    & "Esto podría llevarse algo de tiempo" & vbCrLf _
                    & "desea continuar con la operación...?", vbQuestion + vbDefaultButton2 + vbYesNo, "BORRAR REGISTRO") = vbYes Then
            Resultado = BorrarSubCategoria()

            Select Case Resultado
                Case &H80040E14
                    MsgBox("El registro tiene relacion con otras tablas." & vbCrLf &
                            "Debe borrar primero los registros relacionados",
                            MsgBoxStyle.Critical,
                            "BORRAR REGISTRO")
                Case 0
                    MsgBox("El registro ha sido borrado",
                           MsgBoxStyle.Information,
                           "REGISTRO BORRADO")
            End Select
        End If

        Return Resultado
    End Function

    ''' <summary>
    ''' Closes the panel without saving anything.
    ''' </summary>
    Private Sub btnCancelarClick()
        RaiseEvent CerrarElControl()
    End Sub

    ''' <summary>
    ''' Moves a loaded record into modify mode, where only the description stays editable.
    ''' </summary>
    Private Sub btnModificarClick()
        ProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Modificar
        ControlesModifica()
        Me.tbDescripcion.Focus()
    End Sub

    ''' <summary>
    ''' Gets the fields ready for a new entry. The numeric 0 is turned into the text "0" when it is
    ''' assigned to the code box.
    ''' </summary>
    Private Sub btnNuevoClick()
        ControlesAgregaRegistro()
        Me.tbSubCategoria.Text = 0
        ProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Agregar
        Me.tbSubCategoria.Focus()
    End Sub

    ''' <summary>
    ''' Category stays locked because it always comes from the host.
    ''' </summary>
    Private Sub ControlesAgregaRegistro()
        Me.tbCategoria.Enabled = False
        Me.tbSubCategoria.Enabled = True
        Me.tbDescripcion.Enabled = True
    End Sub
    ''' <summary>
    ''' Locks every field. Print and delete modes use this so the loaded record is shown but cannot
    ''' be changed.
    ''' </summary>
    Public Sub ControlesBorrar()

        Me.tbCategoria.Enabled = False
        Me.tbSubCategoria.Enabled = False
        Me.tbDescripcion.Enabled = False
    End Sub

    ''' <summary>
    ''' Empties the fields at the start of every operation.
    ''' </summary>
    Public Sub ControlesInicioOperacion()
        LimpiarCampos()
    End Sub

    ''' <summary>
    ''' Locks the fields after a successful lookup so the record is only shown in query mode.
    ''' </summary>
    Public Sub ControlesEnOperacion()
        Me.tbCategoria.Enabled = False
        Me.tbSubCategoria.Enabled = False
        Me.tbDescripcion.Enabled = False
    End Sub

    ''' <summary>
    ''' Category and code stay locked because they identify the row being updated.
    ''' </summary>
    Public Sub ControlesModifica()
        Me.tbCategoria.Enabled = False
        Me.tbSubCategoria.Enabled = False
        Me.tbDescripcion.Enabled = True
    End Sub
    ''' <summary>
    ''' Call this after setting the properties. For modify, print and delete it copies pSCategoria
    ''' into the code box and sets the mode to Consultar so btnAceptarClick does a lookup. It then
    ''' sets the field states and restores the real mode, which must come last or the next accept
    ''' would only run the query again.
    ''' </summary>
    Public Sub InicializarControl()

        ControlesInicioOperacion()

        ' Category is set after clearing, so LimpiarCampos never wipes it.
        Me.tbCategoria.Text = pCategoria

        ' Query mode leaves the boxes as they are so the user can type a code and press accept.
        If pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Consultar Then
            Return
        End If

        If pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Agregar Then
            ControlesAgregaRegistro()
            Me.tbSubCategoria.Text = ""
            Me.tbSubCategoria.Select()
            Me.tbSubCategoria.Focus()

        ElseIf pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Modificar Then
            Me.tbSubCategoria.Text = pSCategoria
            pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Consultar
            btnAceptarClick()
            ControlesModifica()
            pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Modificar

        ElseIf pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Imprimir Then
            Me.tbSubCategoria.Text = pSCategoria
            pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Consultar
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Imprimir

        ElseIf pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Borrar Then
            Me.tbSubCategoria.Text = pSCategoria
            pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Consultar
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = clsMantProductosYServicios.OpcionMenu.Borrar

        End If
    End Sub

    ''' <summary>
    ''' Clears everything except the category, which is refilled right after by InicializarControl.
    ''' </summary>
    Private Sub LimpiarCampos()
        Me.tbSubCategoria.Text = ""
        Me.tbDescripcion.Text = ""
        Me.tbUsuario.Text = ""
        Me.tbFechaActualizacion.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the first row itself, so the caller must have checked HasRows and not yet called Read.
    ''' Each value goes through ToString, which turns a database null into empty text.
    ''' </summary>
    Private Sub MoverDatosRsAlFormulario(rsConsSC As OleDb.OleDbDataReader)
        rsConsSC.Read()
        Me.tbDescripcion.Text = rsConsSC.Item("Descripcion").ToString.Trim
        Me.tbUsuario.Text = rsConsSC.Item("Usuario").ToString.Trim
        Me.tbFechaActualizacion.Text = rsConsSC.Item("FechaActualizacion").ToString.Trim
    End Sub
End Class
