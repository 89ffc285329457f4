''' <summary>
''' Ayuda > Historial de actualizaciones: shows what the program keeps of its updates, the version
''' in use that the start-up read (VersionAVI7, also in the main window's title).
''' </summary>
Public Class frmHistorialDeModificaciones
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbHistorial As System.Windows.Forms.TextBox

    Public Sub New()
        tbHistorial = New System.Windows.Forms.TextBox
        SuspendLayout()
        tbHistorial.Name = "tbHistorial"
        tbHistorial.Multiline = True
        tbHistorial.ReadOnly = True
        tbHistorial.ScrollBars = ScrollBars.Vertical
        tbHistorial.Dock = DockStyle.Fill
        ClientSize = New Size(420, 240)
        Controls.Add(tbHistorial)
        StartPosition = FormStartPosition.CenterScreen
        Name = "frmHistorialDeModificaciones"
        Text = "HISTORIAL DE ACTUALIZACIONES"
        ResumeLayout(False)
    End Sub

    Private Sub frmHistorialDeModificaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbHistorial.Text = "AVI7. Version: " & VersionAVI7.Trim
    End Sub
End Class
