''' <summary>
''' Host of 053's offers list (ucOfertas), which Almacenes > Ofertas > Configuración opens as a child
''' of the main window after setting UcOfertas1's properties and calling its InicializarControl.
''' </summary>
Public Class frmOfertas
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcOfertas1 As aviOfertas.ucOfertas

    Public Sub New()
        UcOfertas1 = New aviOfertas.ucOfertas With {.Name = "UcOfertas1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 550)
        Controls.Add(UcOfertas1)
        Name = "frmOfertas"
        Text = "Ofertas"
    End Sub
End Class
