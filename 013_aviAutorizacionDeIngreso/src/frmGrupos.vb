''' <summary>
''' Lets the user name a new access group and pick one existing group whose authorizations are
''' copied to it. On load and after each save, LlenarListaDeGrupos fills the checked list and
''' ArrGrupos in step, so a list index maps to a group key. Typing a name enables the list and
''' re-evaluates the Aceptar button, and Enter checks the name against the listed descriptions
''' without regard to case. btnAceptar_Click saves the group through clsMantGrupos, takes the key it
''' returns, copies authorizations from the checked group, reloads the list and hides the form.
''' </summary>
Public Class frmGrupos

    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pAlmacenCompra As Integer = 0
    Private pUsuario As String = ""
    Private pProcesoDeOperacion As Integer = 0

    Private oMantGrupos As New clsALVIVIO.clsMantGrupos
    ''' <summary>
    ''' Group keys kept parallel to the clbGrupos items: ArrGrupos(i) is the key of item i.
    ''' </summary>
    Private ArrGrupos() As Integer
    Private GrupoSeleccionado As Integer = 0
    ''' <summary>
    ''' The server and database must be set before Aceptar is clicked, since CopiarAutorizaciones
    ''' receives them.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(ByVal vNewValue As String)
            pSRV = vNewValue
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(ByVal vNewValue As String)
            pBDD = vNewValue
        End Set
    End Property
    Public WriteOnly Property AlmacenCompra() As Integer
        Set(ByVal vNewValue As Integer)
            pAlmacenCompra = vNewValue
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal vNewValue As Integer)
            pProcesoDeOperacion = vNewValue
        End Set
    End Property
    Public WriteOnly Property Ususario() As String
        Set(ByVal vNewValue As String)
            pUsuario = vNewValue
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim ix As Integer = 0, GrupoParaCopia As Integer = 0, GrupoOrigen As Integer = 0
        Dim dtrGrupoCopia As OleDb.OleDbDataReader = Nothing

        If Len(tbNombreDelGrupo.Text.Trim) = 0 Then
            MsgBox("Debe especificar el nombre del nuevo grupo", MsgBoxStyle.Critical, "NOMBRE DE NUEVO GRUPO")
            tbNombreDelGrupo.Focus()
            Exit Sub
        End If

        ' Only the first checked item counts, and its key is read from ArrGrupos at the same
        ' index; for example, with items 1 and 3 checked it takes ArrGrupos(1).
        For ix = 0 To clbGrupos.Items.Count - 1
            If clbGrupos.GetItemChecked(ix) Then
                GrupoOrigen = ArrGrupos(ix)
                Exit For
            End If
        Next

        ' Zero means nothing is checked, and a listed group whose key is 0 would be rejected the
        ' same way.
        If GrupoOrigen = 0 Then
            MsgBox("Debe seleccionar el grupo a copiar las autorizaciones", MsgBoxStyle.Critical, "NOMBRE DE NUEVO GRUPO")
            clbGrupos.Focus()
            Exit Sub
        End If

        dtrGrupoCopia = oMantGrupos.GrabarGrupo(pBaseDeDatos, pServidor, tbNombreDelGrupo.Text.Trim, pUsuario)
        ' The new group's key comes from the Llave column of the first row, and only when
        ' Resultado is OK; otherwise the failure is reported, nothing is copied and the form stays
        ' open.
        If dtrGrupoCopia.HasRows Then
            dtrGrupoCopia.Read()
            If dtrGrupoCopia.Item("Resultado") = "OK" Then
                GrupoParaCopia = dtrGrupoCopia.Item("Llave")
            End If
        End If
        If GrupoParaCopia = 0 Then
            MsgBox("Ocurrio un error al registrar el grupo. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR AL REGISTRAR GRUPO")
            Exit Sub
        End If

        dtrGrupoCopia = oMantGrupos.CopiarAutorizaciones(pBaseDeDatos, pServidor, GrupoParaCopia, GrupoOrigen)

        ' Reloading rebuilds ArrGrupos, so the new group appears with its key before the form is
        ' hidden.
        Call LlenarListaDeGrupos()

        Me.Close()
    End Sub

    Private Sub frmGrupos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbNombreDelGrupo.Text = ""
        Call LlenarListaDeGrupos()
    End Sub

    Public Sub LlenarListaDeGrupos()
        Dim dtrGrupos As OleDb.OleDbDataReader = Nothing, Renglon As Integer = 0

        dtrGrupos = oMantGrupos.GruposPorDescripcion(pBaseDeDatos, pServidor)

        clbGrupos.Items.Clear()

        ' Starts with one slot so ArrGrupos is never Nothing; with no rows it holds a single 0
        ' while the list stays empty.
        ReDim ArrGrupos(Renglon)

        If dtrGrupos.HasRows Then
            Do While dtrGrupos.Read
                ' Grows by one slot per row, so after three rows ArrGrupos spans indexes 0 to 2.
                ReDim Preserve ArrGrupos(Renglon)
                clbGrupos.Items.Add(dtrGrupos.Item("Descripcion"))
                ArrGrupos(Renglon) = dtrGrupos.Item("Grupo")
                Renglon = Renglon + 1
            Loop
        End If
    End Sub


    Private Sub tbNombreDelGrupo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbNombreDelGrupo.KeyPress
        Dim iRow As Integer, bRepetido As Boolean = False

        ' 13 is Enter; the duplicate check runs only on that key and only warns, leaving the typed
        ' name in place.
        If Asc(UCase(e.KeyChar)) = 13 Then
            clbGrupos.Visible = False
            For iRow = 0 To clbGrupos.Items.Count - 1
                ' The comparison ignores case and the spaces around the typed name, so "ventas "
                ' matches "VENTAS".
                If UCase(clbGrupos.Items(iRow)) = UCase(tbNombreDelGrupo.Text.Trim) Then
                    bRepetido = True
                    Exit For
                End If
            Next
            clbGrupos.Visible = True
            If bRepetido Then
                MsgBox("El grupo ya se encuentra registrado.", MsgBoxStyle.Critical, "GRUPO REGISTRADO")
                tbNombreDelGrupo.Focus()
            End If
        End If
    End Sub

    Private Sub tbNombreDelGrupo_TextChanged(sender As Object, e As EventArgs) Handles tbNombreDelGrupo.TextChanged
        ' The list stays disabled while the name is blank, so no source group can be checked
        ' before a name is given.
        If Len(tbNombreDelGrupo.Text.Trim) = 0 Then
            clbGrupos.Enabled = False
        Else
            clbGrupos.Enabled = True
        End If
        Call VerificaHabilitarBotonAceptar()
    End Sub

    Private Sub VerificaHabilitarBotonAceptar()
        If Len(tbNombreDelGrupo.Text.Trim) > 0 And clbGrupos.CheckedIndices.Count > 0 Then
            btnAceptar.Enabled = True
        Else
            btnAceptar.Enabled = False
        End If
    End Sub

    Private Sub clbGrupos_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbGrupos.ItemCheck
        ' ItemCheck fires before the check state changes, so CheckedIndices still holds the old
        ' state; tbGrupo becomes 1 only when the first box is being checked.
        If clbGrupos.GetItemChecked(clbGrupos.SelectedIndex) Then
            tbGrupo.Text = 0
        Else
            If clbGrupos.CheckedIndices.Count > 0 Then
                MsgBox("Debe seleccionar solo un grupo para generar la copia de autorizaciones", MsgBoxStyle.Critical, "SELECCION MULTIPLE NO PERMITIDA")
                tbGrupo.Text = 0
            Else
                tbGrupo.Text = 1
            End If
        End If
    End Sub
End Class
