' Login dialog that looks up the typed user through clsMantUsuarios and checks the password. A
' user whose stored password is empty gets to set one, and the chosen warehouse is handed back to
' the caller. The caller must assign DGyCP before the form loads, because Load fills the warehouse
' combo from its Almacenes table and preselects the id last saved in the registry. The OK button,
' or Enter in the password box, runs OkClick, which saves the warehouse, checks the fields and
' reads the user row. It then either compares the stored value or, on a second pass, writes a new
' one. On success it fills the global g* user fields and closes the form, after which the caller
' reads Almacen and AlmacenNombre.
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class frmLogin
    Dim Cargando As Boolean = True
    ''' <summary>
    ''' Starts in validating mode. It switches to entering mode only when OkClick finds a user whose
    ''' stored password is empty, and it goes back to validating when a lookup finds no user.
    ''' </summary>
    Dim TipoDeProceso As Boolean = tdp_Validando
    Const tdp_Validando As Boolean = False
    Const tdp_Ingresando As Boolean = True
    ''' <summary>
    ''' Mirrors the on-screen keyboard checkbox so the focus handlers know whether to move the
    ''' keyboard form under the focused text box.
    ''' </summary>
    Dim pTecladoEnPantalla As Boolean = False
    Dim pServidor As String = Nothing
    Dim pBaseDeDatos As String = Nothing
    ''' <summary>
    ''' Read in Load without a null check, so it must be set before the form is shown.
    ''' </summary>
    Dim pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Filled by OkClick before any field check, so it holds the combo selection even when the
    ''' login fails.
    ''' </summary>
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    '  Declaraciones referentes a Trabajo ====================================================================================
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
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public ReadOnly Property Almacen() As Integer
        Get
            Almacen = pAlmacen
        End Get
    End Property
    Public ReadOnly Property AlmacenNombre() As String
        Get
            AlmacenNombre = pAlmacenNombre
        End Get
    End Property
    '=======================================================================================================================
    Private Sub chbTecladoEnPantalla_CheckedChanged(sender As Object, e As EventArgs) Handles chbTecladoEnPantalla.CheckedChanged
        If chbTecladoEnPantalla.Checked Then
            pTecladoEnPantalla = True
            chbTecladoEnPantalla.BackColor = Color.LightGreen
            ' The keyboard is placed at the bottom-left corner of the user box in screen
            ' coordinates. PointToScreen(0, Height) means a 20-pixel-high box puts the keyboard's
            ' top edge 20 pixels below the box's top.
            frmTecladoAlfanumerico.CampoDestino = tbUsuario
            frmTecladoAlfanumerico.StartPosition = FormStartPosition.Manual
            frmTecladoAlfanumerico.Location = tbUsuario.PointToScreen(New System.Drawing.Point(0, tbUsuario.Height))
            frmTecladoAlfanumerico.TopMost = True
            frmTecladoAlfanumerico.Show()
        Else
            pTecladoEnPantalla = False
            chbTecladoEnPantalla.BackColor = SystemColors.Control
            ' Disposing the default form instance means the next access to frmTecladoAlfanumerico
            ' builds a fresh one, so re-checking the box shows a new keyboard.
            frmTecladoAlfanumerico.Dispose()
        End If
    End Sub
    Private Sub chbVerContraseña_CheckedChanged(sender As Object, e As EventArgs) Handles chbVerContraseña.CheckedChanged
        If chbVerContraseña.Checked = True Then
            chbVerContraseña.BackColor = System.Drawing.Color.LightSteelBlue
            ' ChrW(0) as PasswordChar shows the plain text, and "*" masks it again.
            tbPassword.PasswordChar = VB.ChrW(0)
        Else
            chbVerContraseña.BackColor = System.Drawing.Color.IndianRed
            tbPassword.PasswordChar = CChar("*")
        End If
    End Sub
    Private Sub chbVerVerificar_CheckedChanged(sender As Object, e As EventArgs) Handles chbVerVerificar.CheckedChanged
        If chbVerVerificar.Checked Then
            chbVerVerificar.BackColor = System.Drawing.Color.LightSteelBlue
            tbVerificaContraseña.PasswordChar = VB.ChrW(0)
        Else
            chbVerVerificar.BackColor = System.Drawing.Color.IndianRed
            tbVerificaContraseña.PasswordChar = CChar("*")
        End If
    End Sub
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Call OkClick()
    End Sub
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        LimpiaCamposGlobales()
    End Sub
    ''' <summary>
    ''' Paints the focused box yellow and selects its text, then retargets the keyboard to that box
    ''' when the keyboard is on. Errors from the paint and select helpers are swallowed so focus
    ''' handling never stops.
    ''' </summary>
    Private Sub CamposDeTexto_GotFocus(sender As Object, e As System.EventArgs) Handles _
        tbUsuario.GotFocus, tbPassword.GotFocus, tbVerificaContraseña.GotFocus
        Try
            Call oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, pTecladoEnPantalla)
            Call oProcGenerales.SeleccionaElTexto(sender)
        Catch ex As Exception
        End Try
        ' The sender's Name is read late-bound and matched as a string, so renaming a text box in
        ' the designer silently drops it from this switch.
        Select Case Trim(CStr(sender.name))
            Case "tbUsuario"
                If pTecladoEnPantalla Then
                    frmTecladoAlfanumerico.CampoDestino = tbUsuario
                    frmTecladoAlfanumerico.StartPosition = FormStartPosition.Manual
                    frmTecladoAlfanumerico.Location = CType(tbUsuario.PointToScreen(New System.Drawing.Point(0, tbUsuario.Height)), System.Drawing.Point)
                    frmTecladoAlfanumerico.Show()
                End If
            Case "tbPassword"
                If pTecladoEnPantalla Then
                    frmTecladoAlfanumerico.CampoDestino = tbPassword
                    frmTecladoAlfanumerico.StartPosition = FormStartPosition.Manual
                    frmTecladoAlfanumerico.Location = CType(tbPassword.PointToScreen(New System.Drawing.Point(0, tbPassword.Height)), System.Drawing.Point)
                    frmTecladoAlfanumerico.Show()
                End If
            Case "tbVerificaContraseña"
                If pTecladoEnPantalla Then
                    frmTecladoAlfanumerico.CampoDestino = tbVerificaContraseña
                    frmTecladoAlfanumerico.StartPosition = FormStartPosition.Manual
                    frmTecladoAlfanumerico.Location = CType(tbVerificaContraseña.PointToScreen(New System.Drawing.Point(0, tbVerificaContraseña.Height)), System.Drawing.Point)
                    frmTecladoAlfanumerico.Show()
                End If
        End Select
    End Sub
    Private Sub OtrosControles_GotFocus(sender As Object, e As System.EventArgs) Handles _
        cmbAlmacen.GotFocus, OK.GotFocus, Cancel.GotFocus, chbVerContraseña.GotFocus, chbVerVerificar.GotFocus
        ' Any non-text control taking focus hides the keyboard rather than disposing it, so it can
        ' reappear on the next text box.
        frmTecladoAlfanumerico.Hide()
    End Sub
    Private Sub CamposDeTexto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _
        tbUsuario.KeyPress, tbPassword.KeyPress
        Dim TeclaCodigoAscii As Short = CShort(Asc(e.KeyChar))
        ' Backspace is let through untouched, and only Enter changes focus or submits. The
        ' confirmation box is not wired to this handler, so Enter there does nothing.
        If TeclaCodigoAscii = 8 Then
            ' Es una tecla BACKSPACE
        ElseIf TeclaCodigoAscii = 13 Then
            Select Case CStr(sender.name)
                Case "tbUsuario"
                    tbPassword.Focus()
                Case "tbPassword"
                    Call OkClick()
            End Select
        End If
    End Sub
    Private Sub CamposDeTexto_LostFocus(sender As Object, e As System.EventArgs) Handles _
        tbUsuario.LostFocus, tbPassword.LostFocus, tbVerificaContraseña.LostFocus
        Try
            Call oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmLogin_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim IDAlmacen As Object = Nothing
        Cargando = True
        ' Reads the last saved warehouse id, defaulting to "1" when no setting exists yet.
        IDAlmacen = (VB.GetSetting("AVI7", "LOGIN", "ALM", CStr(1)))
        chbVerContraseña.Checked = False
        chbVerVerificar.Checked = False
        ' The combo is only bound when the Almacenes table exists and has rows. Otherwise it stays
        ' empty, and OkClick later converts its SelectedValue with CInt.
        If pDGyCP.Tables.Contains("Almacenes") Then
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                cmbAlmacen.DataSource = pDGyCP.Tables("Almacenes")
                cmbAlmacen.DisplayMember = "Nombre"
                cmbAlmacen.ValueMember = "Almacen"
            End If
        End If
        ' Ids that are not numeric or not positive are ignored, leaving the combo on its first
        ' bound row.
        If IsNumeric(IDAlmacen) AndAlso IDAlmacen > 0 Then
            cmbAlmacen.SelectedValue = IDAlmacen
        End If
        ' The confirmation field stays hidden until OkClick finds a user with no stored password.
        lblVerificaContraseña.Visible = False
        tbVerificaContraseña.Visible = False
        tbVerificaContraseña.Enabled = False
        TipoDeProceso = tdp_Validando
        Me.BringToFront()
        tbUsuario.Select()
        tbUsuario.Focus()
        ' Cargando brackets the load so handlers can tell setup changes from user changes, though
        ' none shown here read it.
        Cargando = False
    End Sub
    Private Sub tbPassword_TextChanged(sender As Object, e As EventArgs) Handles tbPassword.TextChanged
        If tbPassword.Text.Trim.Length > 0 Then
            chbVerContraseña.Visible = True
        Else
            chbVerContraseña.Visible = False
        End If
    End Sub
    Private Sub tbVerificaContraseña_TextChanged(sender As Object, e As EventArgs) Handles tbVerificaContraseña.TextChanged
        If tbVerificaContraseña.Text.Trim.Length > 0 Then
            chbVerVerificar.Visible = True
        Else
            chbVerVerificar.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Walks the input two characters at a time, converts each pair with HexToDec and appends the
    ''' matching character. A six-character input yields three characters from the pairs at
    ''' positions 1, 3 and 5, and an odd length leaves a one-character last pair.
    ''' </summary>
    Private Function Descomprime(UsuarioRegistrado) As Object
        Dim MiStr As Object, I As Integer
        MiStr = ""
        For I = 1 To Len(UsuarioRegistrado) Step 2
            MiStr = MiStr & VB.Chr(HexToDec(Mid(UsuarioRegistrado, I, 2)))
        Next
        Descomprime = MiStr
    End Function
    '________________________________________________________________________________
    Private Sub LimpiaCamposGlobales()
        ' Cancel clears the shared login globals and tears down the keyboard form.
        gNombre = Nothing
        gUsuario = Nothing
        gPassword = Nothing
        Try
            frmTecladoAlfanumerico.Hide()
            frmTecladoAlfanumerico.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    '________________________________________________________________________________
    Private Sub OkClick()
        Dim oAccesoAdatos As New clsAVI7N.clsAccesarBdD
        Dim LecturaDeUsuarios As Data.OleDb.OleDbDataReader = Nothing
        Dim sSQL As String
        Dim sPassword As String
        Dim sUsuario As String
        '____________________________________________________
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The warehouse is saved even if the login then fails. Save errors, such as an empty
            ' selection, are ignored.
            VB.SaveSetting("AVI7", "LOGIN", "ALM", CStr(cmbAlmacen.SelectedValue))
        Catch ex As Exception
        End Try
        pAlmacen = CInt(cmbAlmacen.SelectedValue)
        pAlmacenNombre = cmbAlmacen.Text.Trim
        If Trim(tbUsuario.Text) = "" Then
            VB.MsgBox("Introduzca un Usuario para Entrar al Sistema")
            Call tbUsuario.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' In entering mode, a password and a matching confirmation are both required before the
        ' database is touched. Both are compared after trimming.
        If TipoDeProceso = tdp_Ingresando Then
            If Trim(tbPassword.Text) = "" Then
                VB.MsgBox("Introduzca la clave del Usuario")
                Call tbPassword.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If tbVerificaContraseña.Text.Trim = "" Then
                VB.MsgBox("Introduzca la confirmacion de la contraseña")
                Call tbVerificaContraseña.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If tbVerificaContraseña.Text.Trim <> tbPassword.Text.Trim Then
                VB.MsgBox("La confirmacion no coincide con la contraseña")
                Call tbVerificaContraseña.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Dim oUsuarios As New clsAVI7N.clsMantUsuarios
        '__________________________________________________________________________________________________________
        LecturaDeUsuarios = oUsuarios.ConsultaUsuario(gBaseDeDatos, gServer, tbUsuario.Text.Trim)
        ' An unknown user clears all three boxes and drops back to validating mode, so a new user
        ' name starts from the plain login step.
        If LecturaDeUsuarios.HasRows = False Then
            MsgBox("Credenciales invalidas", 16, "ERROR EN CREDENCIALES")
            tbUsuario.Clear()
            tbPassword.Clear()
            tbVerificaContraseña.Clear()
            TipoDeProceso = tdp_Validando
        Else
            LecturaDeUsuarios.Read()
            ' An empty stored password means no password is set yet. The first OK only reveals the
            ' confirmation box, switches mode and returns, so a second OK is needed to save.
            If Len(LecturaDeUsuarios("Contraseña").ToString.Trim) = 0 Then
                ' Second pass: the typed password goes through DFZ and CodificarContraseña in that
                ' order. The result is written into AVI091USU for the row whose Perfil equals the
                ' typed user name, with quotes doubled in both values.
                If TipoDeProceso <> tdp_Ingresando Then
                    lblVerificaContraseña.Visible = True
                    tbVerificaContraseña.Visible = True
                    tbVerificaContraseña.Enabled = True
                    TipoDeProceso = tdp_Ingresando
                    tbPassword.Focus()
                    LecturaDeUsuarios.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                sPassword = Trim(tbPassword.Text.Trim)
                sUsuario = Trim(tbUsuario.Text.Trim)
                '______________________________________________________________________________________________________
                Call DFZ(sPassword, sUsuario)
                sPassword = CodificarContraseña(sPassword)
                sSQL = "Update AVI091USU set Contraseña = '" & Replace(Trim(sPassword), "'", "''") & "' where Perfil = '" & Replace(Trim(tbUsuario.Text), "'", "''") & "'"
                Call oAccesoAdatos.ConsultaGenericaDeInformacion(gBaseDeDatos, gServer, Trim(sSQL))
                ' Group and display name come from the row read above, while gUsuario and
                ' gPassword hold the typed text.
                gGrupo = CInt(LecturaDeUsuarios("Grupo"))
                gNombre = LecturaDeUsuarios("Perfil").ToString.Trim
                gUsuario = tbUsuario.Text.Trim
                gPassword = tbPassword.Text.Trim
                Call ObtenerInformacionDelAlmacenSeleccionado(pAlmacen)
                Try
                    frmTecladoAlfanumerico.Hide()
                    frmTecladoAlfanumerico.Dispose()
                Catch ex As Exception
                End Try
                ' The form closes while the reader is still open, and the reader is closed at the
                ' end of the method.
                Me.Close()
            Else
                ' A stored password is turned back with Descomprime and then DFZ. Only then is it
                ' compared with the typed password after trimming.
                sPassword = Descomprime(LecturaDeUsuarios("Contraseña").ToString.Trim)
                sUsuario = Trim(tbUsuario.Text.Trim)
                Call DFZ(sPassword, sUsuario)
                If Trim(sPassword) <> Trim(tbPassword.Text) Then
                    MsgBox("Credenciales invalidas. Verifique", 16, "ERROR EN CREDENCIALES")
                    tbPassword.Focus()
                    ' A wrong password clears only the password box, keeps the user name and
                    ' blanks the globals, so the user can retry at once.
                    tbPassword.Clear()
                    tbPassword.Focus()
                    gNombre = ""
                    gUsuario = ""
                    gPassword = ""
                Else
                    gGrupo = CInt(LecturaDeUsuarios("Grupo"))
                    gNombre = LecturaDeUsuarios("Perfil").ToString.Trim
                    gUsuario = tbUsuario.Text.Trim
                    gPassword = tbPassword.Text.Trim

                    Call ObtenerInformacionDelAlmacenSeleccionado(pAlmacen)
                    Try
                        frmTecladoAlfanumerico.Hide()
                        frmTecladoAlfanumerico.Dispose()
                    Catch ex As Exception
                    End Try
                    Me.Close()
                End If
            End If
        End If
        ' Reached on the unknown-user, wrong-password and success paths; the first-time branch
        ' closes its reader before it exits early.
        LecturaDeUsuarios.Close()
        Me.Cursor = Cursors.Default
    End Sub
End Class
