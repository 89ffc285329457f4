' Provides a login-style dialog that authorizes an action either by checking a user's password and
' group level or by consuming a token tied to an account. Before the form is shown, the caller
' sets the server, database, required group and account through the write-only properties. A
' password check stores "OK" or "NOK" in the result and records the user's group; a successful
' token use stores "S". The form then closes, and the caller reads Resultado and GrupoA afterward.
Imports clsProcGenerales
Public Class frmUsarTKN
    Dim pSVR = Nothing
    Dim pBDD = Nothing
    ''' <summary>
    ''' Minimum group level needed; ValidaPrivilegios compares the user's group against it.
    ''' </summary>
    Dim pGPO As Integer = 0
    Dim pUSR = Nothing
    ''' <summary>
    ''' Account used by UsarToken; it must be greater than zero or the token button does nothing.
    ''' </summary>
    Dim pCTA As Integer = 0
    ''' <summary>
    ''' Stays empty if the form is closed with Escape or Autorizado before any check succeeds, so
    ''' callers can tell a cancel from "NOK".
    ''' </summary>
    Dim pResultado As String = ""
    Dim pGPOA As Integer = 0
    Dim pUSRA = Nothing
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales()

    Public WriteOnly Property Servidor() As String
        Set(ByVal Svr As String)
            pSVR = Svr
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal BD As String)
            pBDD = BD
        End Set
    End Property
    Public WriteOnly Property Grupo() As Integer
        Set(ByVal Value As Integer)
            pGPO = Value
        End Set
    End Property

    Public WriteOnly Property Usuario() As Object
        Set(ByVal Value As Object)
            pUSR = Value
        End Set
    End Property

    Public WriteOnly Property Cuenta() As Integer
        Set(ByVal Value As Integer)
            pCTA = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds "OK" or "NOK" after a password check, or "S" after a token is used successfully.
    ''' </summary>
    Public ReadOnly Property Resultado() As String
        Get
            Resultado = pResultado
        End Get
    End Property
    Public ReadOnly Property GrupoA() As Integer
        Get
            GrupoA = pGPOA
        End Get
    End Property

#Region "Procedimientos de Botones de Comando"
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ValidaPrivilegios()

    End Sub
    Private Sub btnAutorizado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutorizado.Click
        Me.Hide()
        Me.Close()
    End Sub
    Private Sub btnUsarToken_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUsarToken.Click
        UsarToken()
    End Sub
#End Region
#Region "Procedimientos de Campos"
    Private Sub CamposAlfanumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUsuario.GotFocus, tbPassword.GotFocus
        Try
            sender.BackColor = Color.Yellow
            sender.SelectAll()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the form without touching pResultado, so Resultado keeps whatever value it
    ''' had.
    ''' </summary>
    Private Sub frmPuntoDeVentaAutorizacionDePrecios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Hide()
            Me.Close()
        End If
    End Sub
    Private Sub tbPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbPassword.KeyPress
        Dim Key As Short
        ' Upper-casing before Asc makes the Escape (27) and Enter (13) cases match the raw control
        ' characters.
        Key = Asc(UCase(e.KeyChar))

        Select Case Key
            Case Keys.Escape
                Exit Sub
            Case Keys.Enter
                ValidaPrivilegios()
            Case Else
                ' If SoloLetrasYNumeros returns a different code than it was given, the keystroke
                ' is marked handled so it never reaches the text box.
                If Key <> oProcGenerales.SoloLetrasYNumeros(Key, False, True, False, True) Then
                    e.Handled = True
                End If
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Resets the password controls on each load, since UsarToken hides them when a token succeeds.
    ''' </summary>
    Private Sub frmPuntoDeVentaAutorizacionDePrecios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblPassword.Visible = True
        tbPassword.Visible = True
        tbPassword.Text = ""
        btnAceptar.Visible = True
        btnAutorizado.Visible = False
    End Sub
    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUsuario.LostFocus, tbPassword.LostFocus
        Try
            sender.BackColor = System.Drawing.SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UsarToken()
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim AccesoDatos As New SqlClient.SqlConnection
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim MantToken As New clsALVIVIO.clsMantToken

        ' With no account set, the token path is skipped and the form stays open.
        If pCTA > 0 Then
            dr = MantToken.UtilizarToken(pBDD, pSVR, pCTA, Now)
            ' Only "OK" and "NOK" are acted on; an empty reader or any other value leaves the form
            ' open with no message.
            If dr.HasRows Then
                dr.Read()
                If dr.Item("Resultado") = "NOK" Then
                    MsgBox("Error al utilizar el Token. [" + dr.Item("MsgError").ToString.Trim + "]")
                    Exit Sub
                End If
                If dr.Item("Resultado") = "OK" Then
                    pResultado = "S"
                    btnAutorizado.Visible = True
                    lblPassword.Visible = False
                    tbPassword.Visible = False
                    btnAceptar.Visible = False
                    Me.Hide()
                    Me.Close()
                End If
            End If
        End If

    End Sub

    Private Sub ValidaPrivilegios()
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim MantUsuarios As New clsAVI7N.clsMantUsuarios
        Dim ClaveExistente, UsuarioCapturado As String
        Dim ProcGenerales As New clsProcGenerales.clsProcGenerales()
        Dim EncDec As New clsProcGenerales.clsEncDec
        dr = MantUsuarios.ConsultaUsuario(pBDD, pSVR, tbUsuario.Text.Trim)
        ' An unknown user clears both boxes, while a wrong password further down clears only the
        ' password box.
        If Not dr.HasRows Then
            MsgBox("Autorizacion no válida", MsgBoxStyle.Critical, "AUTORIZACION NO VÁLIDA")
            tbUsuario.Clear()
            tbPassword.Clear()
            Exit Sub
        Else
            dr.Read()
            ' The stored password is passed through Descomprime and then DFZ with the typed user
            ' name before being compared with what was typed.
            ClaveExistente = ProcGenerales.Descomprime(dr.Item("Contraseña").ToString.Trim)
            UsuarioCapturado = Trim(tbUsuario.Text.Trim)
            EncDec.DFZ(ClaveExistente, UsuarioCapturado)
            If Trim(ClaveExistente) <> Trim(tbPassword.Text) Then
                MsgBox("Autorizacion incorrecta. Verifique", MsgBoxStyle.Critical, "AUTORIZACION INCORRECTA")
                tbPassword.Focus()
                tbPassword.Clear()
                tbPassword.Focus()
                Exit Sub
            Else
                pGPOA = dr.Item("Grupo")
                pUSRA = dr.Item("Usuario")
                ' For example, with Grupo set to 3, a user in group 5 gets "OK" and a user in
                ' group 2 gets "NOK".
                If pGPOA >= pGPO Then
                    pResultado = "OK"
                Else
                    pResultado = "NOK"
                End If

                ' The form closes whether the result is "OK" or "NOK"; the caller must read
                ' Resultado to tell them apart.
                Me.Close()

            End If
        End If

    End Sub

End Class
