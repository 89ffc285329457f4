''' <summary>
''' Lets the user view and save the SMTP mail settings held in a general-settings record. The caller
''' sets Servidor and BaseDeDatos and then calls InicializarControl, which asks clsMantGenerales for
''' the record and either shows it read-only or clears the fields for first entry. Aceptar checks
''' that the password confirmation matches and writes the values through RegrabarGenerales. The
''' reply's Resultado column decides whether the form locks again. The test button passes the
''' on-screen values to a separate mail-test dialog.
''' </summary>
Public Class frmParametrosGenerales
    Private pServidor As String
    Private pBaseDeDatos As String
    Private pNombreDeUsuario As String = ""

    Private oMantGenerales As New clsALVIVIO.clsMantGenerales
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Servidor and BaseDeDatos must be set before InicializarControl or Aceptar runs, because
    ''' every data call receives them.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal valor As String)
            pServidor = valor
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal valor As String)
            pBaseDeDatos = valor
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal valor As String)
            pNombreDeUsuario = valor
        End Set
    End Property

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Call ActualizarInformacion()
    End Sub
    Private Sub ActualizarInformacion()
        Dim rsData As OleDb.OleDbDataReader = Nothing

        ' Both sides are trimmed before comparing, so "abc " matches "abc". On a mismatch nothing
        ' is sent to the database.
        If Me.tbPasswordSMTP.Text.Trim <> Me.tbConfirmaPassword.Text.Trim Then
            MsgBox("La confirmacion del password no coincide.", MsgBoxStyle.Exclamation, "ERROR AL ACTUALIZAR GENERALES")
            Exit Sub
        End If

        ' Every value is trimmed and sent as text, so the port is not checked as a number here.
        rsData = oMantGenerales.RegrabarGenerales(pBaseDeDatos, pServidor, _
            Me.tbServidorSMTP.Text.Trim, _
            Me.tbUsuarioSMTP.Text.Trim, _
            Me.tbPasswordSMTP.Text.Trim, _
            Me.tbPuertoSMTP.Text.Trim)

        ' An empty reply is treated as failure. Otherwise only the first row is read: "NOK" shows
        ' the value in "Codigo de error", and any other Resultado counts as success and locks the
        ' form.
        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar Generales. Error:" & rsData("Codigo de error"), MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR GENERALES")
            Else
                Call ControlesEnOperacion()
            End If
        Else
            MsgBox("Ha ocurrido un error al registrar Generales.", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR GENERALES")
        End If
        rsData.Close()
    End Sub
    ''' <summary>
    ''' With a row, the fields are filled and then locked along with Aceptar. With no row, they are
    ''' cleared and unlocked so the first set of settings can be entered.
    ''' </summary>
    Public Sub InicializarControl()
        Dim rsData As OleDb.OleDbDataReader = Nothing

        rsData = oMantGenerales.ConsultaDatosGenerales(pBaseDeDatos, pServidor)

        If rsData.HasRows Then
            Call MoverInformacionAPantalla(rsData)
            Call ControlesEnOperacion()
        Else
            Call LimpiarControles()
            Call ControlesAgrega()
        End If
        rsData.Close()
    End Sub
    ''' <summary>
    ''' Reads only the first row. The confirmation box is left blank, so the stored password has to
    ''' be typed again before a matching save.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal rsData As OleDb.OleDbDataReader)
        rsData.Read()
        Me.tbServidorSMTP.Text = rsData("Servidor de correo SMTP").ToString.Trim
        Me.tbUsuarioSMTP.Text = rsData("Usuario de correo SMTP").ToString.Trim
        Me.tbPasswordSMTP.Text = rsData("Password de correo SMTP").ToString.Trim
        Me.tbConfirmaPassword.Text = ""
        Me.tbPuertoSMTP.Text = rsData("Puerto de correo SMTP").ToString.Trim
    End Sub
    Private Sub LimpiarControles()
        Me.tbServidorSMTP.Text = ""
        Me.tbUsuarioSMTP.Text = ""
        Me.tbPasswordSMTP.Text = ""
        Me.tbConfirmaPassword.Text = ""
        Me.tbPuertoSMTP.Text = ""
    End Sub
    ''' <summary>
    ''' Three editing states are used: this one locks the fields and Aceptar, ControlesAgrega
    ''' unlocks both, and ControlesModifica unlocks the fields but keeps Aceptar disabled.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        Call HabilitarControles(False)
        Me.btnAceptar.Enabled = False
    End Sub
    Private Sub ControlesAgrega()
        Call HabilitarControles(True)
        Me.btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesModifica()
        Call HabilitarControles(True)
        Me.btnAceptar.Enabled = False
    End Sub
    Private Sub HabilitarControles(ByVal Habilitar As Boolean)
        Me.tbServidorSMTP.Enabled = Habilitar
        Me.tbUsuarioSMTP.Enabled = Habilitar
        Me.tbPasswordSMTP.Enabled = Habilitar
        Me.tbConfirmaPassword.Enabled = Habilitar
        Me.tbPuertoSMTP.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' The dialog receives the current unsaved screen values, so a setup can be tried before it is
    ''' saved. The dialog is disposed after its modal run.
    ''' </summary>
    Private Sub btnProbarEnvioDeCorreo_Click(sender As Object, e As EventArgs) Handles btnProbarEnvioDeCorreo.Click
        Dim oPruebaDeCorreo As New frmPruebaEnvioDeCorreo

        With oPruebaDeCorreo
            .tbServidor.Text = Me.tbServidorSMTP.Text.Trim
            .tbUsuario.Text = Me.tbUsuarioSMTP.Text.Trim
            .tbPassword.Text = Me.tbPasswordSMTP.Text.Trim
            .tbPuerto.Text = Me.tbPuertoSMTP.Text.Trim

            .ShowDialog(Me)

            .Dispose()
        End With
    End Sub

End Class
