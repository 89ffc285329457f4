''' <summary>
''' Downloads the update package named by ActualizarSistema: it copies RutaOrigen (a URL or a
''' path) to RutaDestino, showing the progress, and closes when the copy ends or fails.
''' </summary>
Public Class frmDescargaActualizacion
    Inherits System.Windows.Forms.Form

    Public Property RutaOrigen As String = ""
    Public Property RutaDestino As String = ""
    Public Property NombreDeDescarga As String = ""

    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents pbrAvance As System.Windows.Forms.ProgressBar
    Private WithEvents Cliente As System.Net.WebClient

    Public Sub New()
        lblMensaje = New System.Windows.Forms.Label
        pbrAvance = New System.Windows.Forms.ProgressBar
        SuspendLayout()
        lblMensaje.Location = New Point(12, 12)
        lblMensaje.Size = New Size(396, 20)
        pbrAvance.Location = New Point(12, 40)
        pbrAvance.Size = New Size(396, 23)
        ClientSize = New Size(420, 78)
        Controls.Add(lblMensaje)
        Controls.Add(pbrAvance)
        ' Without a control box the user cannot close this window, so it closes only when the
        ' download completes.
        ControlBox = False
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        Name = "frmDescargaActualizacion"
        Text = "DESCARGANDO ACTUALIZACION"
        ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' RutaOrigen and RutaDestino must be set before the form is shown. Both are trimmed, and the
    ''' origin goes to Uri, so an empty or relative origin throws here before any copy starts.
    ''' </summary>
    Private Sub frmDescargaActualizacion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lblMensaje.Text = "Descargando " & NombreDeDescarga.Trim & "..."
        ' The copy is started asynchronously from the UI thread, so the progress and completion
        ' handlers below can update the controls directly.
        Cliente = New System.Net.WebClient
        Cliente.DownloadFileAsync(New Uri(RutaOrigen.Trim), RutaDestino.Trim)
    End Sub

    Private Sub Cliente_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs) Handles Cliente.DownloadProgressChanged
        pbrAvance.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' This fires on success, failure or cancellation alike. Only an error gets a message, and in
    ''' every case the client is released and the window closes.
    ''' </summary>
    Private Sub Cliente_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles Cliente.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            MsgBox("No se pudo descargar la actualización. " & e.Error.Message, MsgBoxStyle.Critical, "ACTUALIZACION DEL SISTEMA")
        End If
        Cliente.Dispose()
        Close()
    End Sub
End Class
