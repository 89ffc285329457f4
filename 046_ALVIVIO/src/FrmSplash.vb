''' <summary>
''' Start-up splash: mdiMenuPrincipal_Load shows its default instance while IniciarPrograma runs,
''' and hides, closes or disposes it along the way; mdlAVI7N keeps a second instance in frmIntro.
''' </summary>
Public Class FrmSplash
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblMensaje As System.Windows.Forms.Label

    Public Sub New()
        lblTitulo = New System.Windows.Forms.Label
        lblMensaje = New System.Windows.Forms.Label
        SuspendLayout()
        lblTitulo.Dock = DockStyle.Fill
        lblTitulo.TextAlign = ContentAlignment.MiddleCenter
        lblTitulo.Font = New Font("Microsoft Sans Serif", 28.0!, FontStyle.Bold)
        lblTitulo.ForeColor = Color.White
        lblTitulo.Text = "AVI7"
        lblMensaje.Dock = DockStyle.Bottom
        lblMensaje.Height = 30
        lblMensaje.TextAlign = ContentAlignment.MiddleCenter
        lblMensaje.ForeColor = Color.White
        lblMensaje.Text = "Iniciando..."
        BackColor = Color.SteelBlue
        ClientSize = New Size(420, 220)
        Controls.Add(lblTitulo)
        Controls.Add(lblMensaje)
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Name = "FrmSplash"
        Text = "AVI7"
        ResumeLayout(False)
    End Sub
End Class
