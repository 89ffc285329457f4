''' <summary>
''' Please-wait notice that ucConfiguraAcceso shows (default instance, modeless and on top) while a
''' database is being created: the text goes in lblMensaje.
''' </summary>
Public Class frmMensaje
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMensaje As System.Windows.Forms.Label

    Public Sub New()
        lblMensaje = New System.Windows.Forms.Label
        SuspendLayout()
        lblMensaje.Dock = DockStyle.Fill
        lblMensaje.TextAlign = ContentAlignment.MiddleCenter
        lblMensaje.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        ClientSize = New Size(360, 110)
        Controls.Add(lblMensaje)
        ControlBox = False
        FormBorderStyle = FormBorderStyle.FixedSingle
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Name = "frmMensaje"
        Text = "AVI7"
        ResumeLayout(False)
    End Sub
End Class
