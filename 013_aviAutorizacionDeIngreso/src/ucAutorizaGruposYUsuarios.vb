Imports clsAVI7N.clsMantGrupos
Imports clsAVI7N.clsMantUsuarios
Imports System.Data.OleDb
Imports clsAVI7N.clsMantAutorizaciones

''' <summary>
''' User control that pairs two list boxes with hidden text boxes holding the selected group and
''' user IDs. It also keeps a checkbox tree of the selected group's options. Servidor and
''' BaseDeDatos must be set before InicializarControl is called, because every data call reads them.
''' </summary>
Public Class ucAutorizaGruposYUsuarios
    Public Event btnSalirClick()

    ''' <summary>
    ''' Each maintenance object returns an OleDbDataReader. For write operations, the code reads the
    ''' first row's "Resultado" column and compares it with "OK" or "NOK".
    ''' </summary>
    Dim oMantGrupos As New clsALVIVIO.clsMantGrupos
    Dim oMantUsuarios As New clsAVI7N.clsMantUsuarios
    Dim oMantAutorizaciones As New clsAVI7N.clsMantAutorizaciones

    ''' <summary>
    ''' Parallel to lbGrupos.Items: entry i holds the Grupo ID of list item i. For example, items
    ''' {"Ventas","Caja"} with IDs {7,3} give ArrGrupos = {7,3}.
    ''' </summary>
    Dim ArrGrupos() As Integer
    ''' <summary>
    ''' Parallel to lbUsuarios.Items: entry i holds the Usuario ID of list item i, rebuilt on every
    ''' LlenarListaDeUsuarios call.
    ''' </summary>
    Dim ArrUsuarios() As Integer
    ''' <summary>
    ''' Stays True until the Load event. While True, the lbUsuarios and tbArbolModificado handlers
    ''' do nothing, so selection changes made before Load do not update tbUsuario.
    ''' </summary>
    Dim Cargando As Boolean = True

    ''' <summary>
    ''' Server name passed as-is to every data access call.
    ''' </summary>
    Public Property Servidor() As String
        Get
            Return pServidor
        End Get
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Database name passed as-is to every data access call.
    ''' </summary>
    Public Property BaseDeDatos() As String
        Get
            Return pBaseDeDatos
        End Get
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" _
   (ByVal hwndCaller As Long, _
   ByVal pszFile As String, _
   ByVal uCommand As Long, _
   ByVal dwData As Long) As Long

    ''' <summary>
    ''' Opens the group editor modally, owned by this control.
    ''' </summary>
    Private Sub btnAgregarGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarGrupo.Click
        Dim frmATemp As frmGrupos = Nothing
        frmATemp = New frmGrupos
        frmATemp.ShowDialog(Me)
        frmATemp.Dispose()
        LlenarListasDeGrupos()
    End Sub
    ''' <summary>
    ''' Opens the user editor in mode "A" with the current group and user IDs, disposes it after it
    ''' closes, then reloads the user list. The IDs are converted with CType, so tbGrupo and
    ''' tbUsuario must hold numeric text; both start as "0".
    ''' </summary>
    Private Sub btnAgregarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmATemp As frmUsuarios = Nothing

        frmATemp = New frmUsuarios
        With frmATemp
            .Grupo = CType(tbGrupo.Text, Integer)
            .Usuario = CType(tbUsuario.Text, Integer)
            .TipoDeProceso = "A"
            .ShowDialog(Me)
            .Dispose()
        End With
        LlenarListaDeUsuarios()
    End Sub

    ''' <summary>
    ''' Saves the whole tree. The progress maximum counts every node including descendants. The bar
    ''' is set to full only after all saves finish. Inputs are disabled during the save so tbGrupo
    ''' cannot change partway through. Root nodes are passed in but not saved themselves, because
    ''' RegrabarAutorizacionesDelArbol saves only the children of the node it receives.
    ''' </summary>
    Private Sub btnAplicarCambios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarCambios.Click
        '05 MAR 2014. 
        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = TreeView1.GetNodeCount(True)
        ProgressBar1.Value = 0
        HabilitarControles(False)
        For Each Nodo As System.Windows.Forms.TreeNode In TreeView1.Nodes
            RegrabarAutorizacionesDelArbol(Nodo)
        Next
        ProgressBar1.Value = ProgressBar1.Maximum
        HabilitarControles(True)
        btnAplicarCambios.Enabled = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes the selected group and user IDs to the password dialog. The user ID is trimmed before
    ''' conversion.
    ''' </summary>
    Private Sub btnAsignarPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarPassword.Click
        Dim Temp As frmAsignarPassword = Nothing

        Temp = New frmAsignarPassword
        With Temp
            .Grupo = CType(tbGrupo.Text, Integer)
            .Usuario = CType(tbUsuario.Text.Trim, Integer)
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes the selected user after confirmation; the dialog defaults to No through
    ''' DefaultButton2. The user shown as "Administrador" is refused by its display text. Only a
    ''' "NOK" result shows an error, and an empty reader is silent. The user list is reloaded
    ''' whether or not the user confirmed.
    ''' </summary>
    Private Sub btnEliminarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dr As OleDbDataReader = Nothing
        If Len(lbUsuarios.Text.Trim) > 0 Then
            If lbUsuarios.Text.Trim = "Administrador" Then
                MsgBox("No se permite borrar este usuario", MsgBoxStyle.Critical, "USUARIO DE ADMINISTRADORES")
                Exit Sub
            End If
            If MsgBox(lbUsuarios.Text.Trim & " será eliminado del grupo al que pertenece" & vbCrLf & vbCrLf & "Realmente desea borrar el usuario...?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "ELIMINAR GRUPO") = vbYes Then
                dr = oMantUsuarios.BorrarUsuario(pBaseDeDatos, pServidor, CType(tbUsuario.Text, Integer), CType(tbGrupo.Text, Integer))
                If dr.HasRows Then
                    dr.Read()
                    If dr("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al eliminar al usuario de la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR AL ELIMINAR USUARIO")
                    End If
                End If
                dr.Close()
            End If
            LlenarListaDeUsuarios()
        Else
            MsgBox("Debe seleccionar un usuario primero", MsgBoxStyle.Exclamation, "SELECCIONE USUARIO")
            lbUsuarios.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes a group in three ordered steps: its authorizations, then its users, then the group
    ''' row. Each step runs only if the previous one returned "OK". An empty reader at any step
    ''' gives the "S/R" message, and later steps are skipped. The group list is refilled at the end
    ''' in every case.
    ''' </summary>
    Private Sub btnEliminarGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarGrupo.Click
        Dim dr As OleDbDataReader = Nothing

        If lbGrupos.Text.Trim = "Administradores" Then
            MsgBox("No se permite borrar este grupo", MsgBoxStyle.Critical, "GRUPO DE ADMINISTRADORES")
            Exit Sub
        End If

        If MsgBox("Seran eliminadas las autorizaciones y los usuarios que pertenecen a este grupo" & vbCrLf & vbCrLf & "Realmente desea borrar el grupo...?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "ELIMINAR GRUPO") = vbYes Then
            dr = oMantAutorizaciones.BorrarAutorizaciones(pBaseDeDatos, pServidor, CType(tbGrupo.Text, Integer))
            If dr.HasRows Then
                dr.Read()
                If dr("Resultado") = "OK" Then
                    dr.Close()
                    dr = oMantUsuarios.BorrarUsuariosDeUnGrupo(pBaseDeDatos, pServidor, CType(tbGrupo.Text, Integer))
                    If dr.HasRows Then
                        dr.Read()
                        If dr("Resultado") = "OK" Then
                            dr.Close()
                            dr = oMantGrupos.BorrarGrupo(pBaseDeDatos, pServidor, CType(tbGrupo.Text, Integer))
                            If dr.HasRows Then
                                dr.Read()
                                If dr("Resultado") = "NOK" Then
                                    MsgBox("Ocurrio un error al borrar el grupo. Notifique a su administrador de sistemas", MsgBoxStyle.Critical, "BORRAR GRUPO")
                                End If
                            Else
                                MsgBox("Ocurrio un error al borrar el grupo S/R. Notifique a su administrador de sistemas", MsgBoxStyle.Critical, "BORRAR GRUPO")
                            End If
                        Else
                            MsgBox("Ocurrio un error al borrar los usuarios del grupo. Notifique a su administrador de sistemas", MsgBoxStyle.Critical, "BORRAR USUARIOS")
                        End If
                    Else
                        MsgBox("Ocurrio un error al borrar los usuarios del grupo S/R. Notifique a su administrador de sistemas", MsgBoxStyle.Critical, "BORRAR USUARIOS")
                    End If

                Else
                    MsgBox("Ocurrio un error al borrar las autorizaciones del grupo. Notifique a su administrador de sistemas", MsgBoxStyle.Critical, "BORRAR AUTORIZACIONES DEL GRUPO")
                End If
            Else
                MsgBox("Ocurrio un error al borrar las autorizaciones del grupo S/R. Notifique a su administrador de sistemas", MsgBoxStyle.Critical, "BORRAR AUTORIZACIONES DEL GRUPO")
            End If
        End If
        If dr IsNot Nothing Then dr.Close()
        LlenarListasDeGrupos()
    End Sub

    ''' <summary>
    ''' Edits a user in mode "M". The Double comparison skips user ID 0, the initial value. The form
    ''' gets the list's display text as its user name and the stored Perfil as its name. If
    ''' DatosUsuario returns no row, no form opens.
    ''' </summary>
    Private Sub btnModificarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim Temp As frmUsuarios = Nothing

        If CType(tbUsuario.Text, Double) > 0 Then
            dr = oMantUsuarios.DatosUsuario(BaseDeDatos, Servidor, CType(tbUsuario.Text, Integer))
            If dr.HasRows Then
                dr.Read()
                Temp = New frmUsuarios
                With Temp
                    .tbUsuario.Text = lbUsuarios.Text.Trim
                    .tbNombre.Text = dr("Perfil").ToString.Trim
                    .Grupo = CType(tbGrupo.Text, Integer)
                    .Usuario = CType(tbUsuario.Text, Integer)
                    .TipoDeProceso = "M"
                    .ShowDialog(Me)
                    .Dispose()
                End With
                LlenarListaDeUsuarios()
            End If
            dr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resets the selected user's password after confirmation, with the same "Administrador" guard
    ''' as deletion. The list is not reloaded here because names do not change.
    ''' </summary>
    Private Sub btnResetearPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetearPassword.Click
        Dim dr As OleDbDataReader = Nothing

        If Len(lbUsuarios.Text.Trim) > 0 Then
            If lbUsuarios.Text.Trim = "Administrador" Then
                MsgBox("No se permite resetear este usuario", MsgBoxStyle.Critical, "USUARIO DE ADMINISTRADORES")
                Exit Sub
            End If
            If MsgBox("La contraseña de: " & lbUsuarios.Text.Trim & " será reseteada." & vbCrLf & vbCrLf & "Desea continuar con el proceso...?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "RESETEAR CONTRASEÑA") = vbYes Then
                dr = oMantUsuarios.ResetearContraseña(pBaseDeDatos, pServidor, CType(tbUsuario.Text, Integer), CType(tbGrupo.Text, Integer))
                If dr.HasRows Then
                    dr.Read()
                    If dr("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al resetear la contraseña del usuario. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR AL RESETEAR USUARIO")
                    End If
                End If
                dr.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' e.Action is a TreeViewAction. It is Unknown (0) when Checked is set from code, so this block
    ''' runs only for mouse or keyboard changes. That keeps the cascade below and tree loading from
    ''' re-entering. The first root node cannot be unchecked: it is set back to True, and that
    ''' programmatic set is ignored by this handler.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        If e.Action Then
            Try
                If e.Node.Level = 0 Then
                    If e.Node.Index = 0 Then
                        e.Node.Checked = True
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                ' Aqui llega cuando se da click en el + del control
            End Try
            '10 MAR 2014.
            TreeView1.Enabled = False
            ' Checking or unchecking a parent applies the same state to every descendant.
            If e.Node.Nodes.Count > 0 Then
                ChecarTodosLosNodosHijos(e.Node, e.Node.Checked)
            End If
            ' Setting "1" fires tbArbolModificado_TextChanged, which also enables Apply once
            ' Cargando is False.
            tbArbolModificado.Text = 1
            TreeView1.Enabled = True
            btnAplicarCambios.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Recursively sets every descendant to Checar, depth first. These programmatic sets raise
    ''' AfterCheck with Action Unknown, so that handler does not cascade again.
    ''' </summary>
    Private Sub ChecarTodosLosNodosHijos(ByVal TreeNode As System.Windows.Forms.TreeNode, ByVal Checar As Boolean)

        Dim tnTemp As System.Windows.Forms.TreeNode
        For Each tnTemp In TreeNode.Nodes
            tnTemp.Checked = Checar
            If tnTemp.Nodes.Count > 0 Then
                ChecarTodosLosNodosHijos(tnTemp, Checar)
            End If
        Next
    End Sub

    ''' <summary>
    ''' From here on, the lbUsuarios and tbArbolModificado handlers respond.
    ''' </summary>
    Private Sub ucAutGruposYUsuarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cargando = False
    End Sub

    ''' <summary>
    ''' Order matters: LlenarListaDeUsuarios writes the selected group's ID into tbGrupo, which the
    ''' tree load then reads. With ArrGrupos = {5,1,9}, picking index 2 loads group 9's tree.
    ''' Unsaved checkbox changes are discarded when the tree is rebuilt.
    ''' </summary>
    Private Sub lbGrupos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbGrupos.SelectedIndexChanged
        ProgressBar1.Value = 0
        LlenarListaDeUsuarios()
        LlenarArbolDeAutorizaciones(CType(tbGrupo.Text, Integer))
    End Sub

    ''' <summary>
    ''' Maps the list index to a user ID through ArrUsuarios, for example index 1 with ArrUsuarios =
    ''' {4,12} sets tbUsuario to "12".
    ''' </summary>
    Private Sub lbUsuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbUsuarios.SelectedIndexChanged
        If Not Cargando Then
            If lbUsuarios.SelectedIndex >= 0 Then
                tbUsuario.Text = ArrUsuarios(lbUsuarios.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Text "0" disables Apply and "1" enables it. Non-numeric text counts as 0, and any other
    ''' number leaves the button unchanged.
    ''' </summary>
    Private Sub tbArbolModificado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbArbolModificado.TextChanged
        Dim Temp As Integer = 0

        If Not Cargando Then
            If IsNumeric(tbArbolModificado.Text) Then Temp = CType(tbArbolModificado.Text, Integer)
            If Temp = 0 Then
                btnAplicarCambios.Enabled = False
            ElseIf Temp = 1 Then
                btnAplicarCambios.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one child under NodoPadre. Tag holds the Opcion key later sent when saving, and Checked
    ''' comes from Autorizado. NodoHijo is ByRef so the caller remembers the newest node at this
    ''' depth, and deeper rows attach to it.
    ''' </summary>
    Private Sub CrearNodosSecundarios(ByVal IndicePadre As Integer, ByVal NodoPadre As System.Windows.Forms.TreeNode, ByRef NodoHijo As System.Windows.Forms.TreeNode, ByVal Texto As String, ByVal Llave As Integer, ByVal Seleccionado As Boolean)
        Dim tnTemp As System.Windows.Forms.TreeNode

        tnTemp = New System.Windows.Forms.TreeNode
        tnTemp.Text = Texto
        tnTemp.Tag = Llave
        tnTemp.Checked = Seleccionado
        tnTemp.ExpandAll()
        NodoPadre.Nodes.Add(tnTemp)
        NodoHijo = tnTemp
    End Sub

    ''' <summary>
    ''' Apply is not toggled here; btnAplicarCambios_Click disables it separately after saving.
    ''' </summary>
    Private Sub HabilitarControles(ByVal Habilitar As Boolean)
        lbGrupos.Enabled = Habilitar
        btnAgregarGrupo.Enabled = Habilitar
        btnEliminarGrupo.Enabled = Habilitar
        lbUsuarios.Enabled = Habilitar
        btnResetearPassword.Enabled = Habilitar
        btnAsignarPassword.Enabled = Habilitar
        TreeView1.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Public entry point. Filling the groups and selecting index 0 fires
    ''' lbGrupos_SelectedIndexChanged, which loads users and the tree. Index 0 is then selected in
    ''' both lists, so at least one group and one user must exist. Apply starts disabled because
    ''' loading is not an edit.
    ''' </summary>
    Public Sub InicializarControl()

        LlenarListasDeGrupos()
        lbGrupos.SelectedIndex = 0
        ' The user selected here is the one the password buttons take, so its id is copied.
        Cargando = False
        lbUsuarios.SelectedIndex = 0
        btnAplicarCambios.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds lbGrupos and ArrGrupos in the same row order so indexes match. ReDim(0) leaves a
    ''' one-element array even with no rows. Each row grows the array by one, so three rows give
    ''' ArrGrupos(0) to ArrGrupos(2).
    ''' </summary>
    Private Sub LlenarListasDeGrupos()
        Dim dr As OleDbDataReader = Nothing
        Dim Temp As Integer = 0

        dr = oMantGrupos.GruposPorDescripcion(BaseDeDatos, Servidor)
        lbGrupos.Items.Clear()
        ReDim ArrGrupos(Temp)
        If dr.HasRows Then
            While dr.Read
                ReDim Preserve ArrGrupos(Temp)
                lbGrupos.Items.Add(dr("Descripcion").ToString)
                ArrGrupos(Temp) = dr("Grupo")
                Temp = Temp + 1
            End While
        End If
        dr.Close()

    End Sub

    ''' <summary>
    ''' Takes the group ID from the selected index first. If nothing is selected, the previous
    ''' tbGrupo value is used for the query.
    ''' </summary>
    Private Sub LlenarListaDeUsuarios()
        Dim dr As OleDbDataReader = Nothing
        Dim Temp As Integer = 0

        If lbGrupos.SelectedIndex >= 0 Then
            tbGrupo.Text = ArrGrupos(lbGrupos.SelectedIndex)
        End If

        dr = oMantUsuarios.UsuariosPorGrupo(BaseDeDatos, Servidor, CType(tbGrupo.Text, Long))
        lbUsuarios.Items.Clear()
        ReDim ArrUsuarios(Temp)
        If dr.HasRows Then
            While dr.Read
                ReDim Preserve ArrUsuarios(Temp)
                lbUsuarios.Items.Add(dr("Perfil").ToString)
                ArrUsuarios(Temp) = dr("Usuario")
                Temp = Temp + 1
            End While
        End If
        dr.Close()

    End Sub

    ''' <summary>
    ''' Builds the tree from rows in query order. Relationship is the depth from 0 to 4, and each
    ''' row of depth n attaches to the most recent node of depth n-1. Rows at depths 0,1,2,1 put the
    ''' second depth-1 row under the root, beside the first. Each parent must therefore come before
    ''' its children. A non-numeric Relationship reuses the previous row's depth, and depths above 4
    ''' are skipped. Depth-0 nodes are always checked and have no Tag.
    ''' </summary>
    Private Sub LlenarArbolDeAutorizaciones(ByVal Grupo As Integer)
        Dim dr As OleDbDataReader = Nothing
        Dim ultimoNodoG1 As System.Windows.Forms.TreeNode = Nothing
        Dim ultimoNodoG2 As System.Windows.Forms.TreeNode = Nothing
        Dim ultimoNodoG3 As System.Windows.Forms.TreeNode = Nothing
        Dim ultimoNodoG4 As System.Windows.Forms.TreeNode = Nothing
        Dim ultimoNodoG5 As System.Windows.Forms.TreeNode = Nothing
        Dim PosicionDelNodo As Integer = 0
        Dim tnTemp As System.Windows.Forms.TreeNode = Nothing

        TreeView1.Nodes.Clear()
        ' The tree is hidden while nodes are added and shown again at the end, even when no rows
        ' came back.
        TreeView1.Visible = False
        dr = oMantAutorizaciones.ConsultaAutorizacionesPorGrupo(BaseDeDatos, Servidor, Grupo)
        If dr.HasRows Then
            '21 FEB 2014. Se hacen las correciones para que el / siempre este seleccionado primero y lo demas se acomode
            While dr.Read()

                If IsNumeric(dr("Relationship")) Then
                    PosicionDelNodo = CType(dr("Relationship"), Integer)
                End If

                If PosicionDelNodo = 0 Then
                    tnTemp = New System.Windows.Forms.TreeNode
                    tnTemp.Text = dr("Text").ToString.Trim
                    tnTemp.Checked = True

                    tnTemp.ExpandAll()
                    TreeView1.SelectedNode = tnTemp
                    TreeView1.TopNode = tnTemp
                    TreeView1.Nodes.Add(tnTemp)
                    ultimoNodoG1 = tnTemp
                ElseIf PosicionDelNodo = 1 Then
                    CrearNodosSecundarios(PosicionDelNodo, ultimoNodoG1, ultimoNodoG2, dr("Text").ToString.Trim, dr("Opcion"), dr("Autorizado"))
                ElseIf PosicionDelNodo = 2 Then
                    CrearNodosSecundarios(PosicionDelNodo, ultimoNodoG2, ultimoNodoG3, dr("Text").ToString.Trim, dr("Opcion"), dr("Autorizado"))
                ElseIf PosicionDelNodo = 3 Then
                    CrearNodosSecundarios(PosicionDelNodo, ultimoNodoG3, ultimoNodoG4, dr("Text").ToString.Trim, dr("Opcion"), dr("Autorizado"))
                ElseIf PosicionDelNodo = 4 Then
                    CrearNodosSecundarios(PosicionDelNodo, ultimoNodoG4, ultimoNodoG5, dr("Text").ToString.Trim, dr("Opcion"), dr("Autorizado"))
                End If

            End While
            ' After loading, the first root is scrolled to the top and selected. HideSelection
            ' False keeps it highlighted when focus moves away.
            TreeView1.TopNode = TreeView1.Nodes(0)
            TreeView1.ExpandAll()
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            TreeView1.HideSelection = False
        End If
        dr.Close()
        TreeView1.Visible = True
    End Sub

    ''' <summary>
    ''' Saves every descendant of Nodo in preorder, one call per node, with group ID, Opcion from
    ''' Tag and the checked state. CInt(True) is -1 and CInt(False) is 0 in Visual Basic, so those
    ''' are the values sent. A "NOK" result shows a message and the loop continues. DoEvents lets
    ''' the disabled control repaint between calls.
    ''' </summary>
    Private Sub RegrabarAutorizacionesDelArbol(ByVal Nodo As System.Windows.Forms.TreeNode)
        Dim dr As OleDbDataReader = Nothing

        For Each tnTemp As System.Windows.Forms.TreeNode In Nodo.Nodes
            dr = oMantAutorizaciones.RegrabarAutorizaciones(BaseDeDatos, Servidor, CType(tbGrupo.Text, Integer), CType(tnTemp.Tag, Integer), CInt(tnTemp.Checked))
            If dr.HasRows Then
                dr.Read()
                If dr("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al registrar las autorizaciones del grupo: " & lbGrupos.Text & " Llave: " & tnTemp.Tag & " Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR AL REGISTRAR AUTORIZACIONES")
                End If
            End If
            dr.Close()
            RegrabarAutorizacionesDelArbol(tnTemp)
            Application.DoEvents()
        Next
    End Sub


End Class
