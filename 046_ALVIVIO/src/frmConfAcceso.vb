''' <summary>
''' Licence and configuration dialog of the start-up (Inicio) and of Herramientas > Configurar
''' acceso al sistema: it hosts 036's ucConfiguraAcceso as UcConfiguraAcceso1 and closes when the
''' control raises CerrarElControl; the caller reads the result from the control.
''' </summary>
Public Class frmConfAcceso
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcConfiguraAcceso1 As clsConfigurarAcceso.ucConfiguraAcceso

    Public Sub New()
        UcConfiguraAcceso1 = New clsConfigurarAcceso.ucConfiguraAcceso
        SuspendLayout()
        UcConfiguraAcceso1.Dock = DockStyle.Fill
        UcConfiguraAcceso1.Name = "UcConfiguraAcceso1"
        ClientSize = New Size(571, 454)
        Controls.Add(UcConfiguraAcceso1)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        Name = "frmConfAcceso"
        Text = "CONFIGURACION DE ACCESO AL SISTEMA"
        ResumeLayout(False)
    End Sub

    Private Sub UcConfiguraAcceso1_CerrarElControl() Handles UcConfiguraAcceso1.CerrarElControl
        Close()
    End Sub
End Class
