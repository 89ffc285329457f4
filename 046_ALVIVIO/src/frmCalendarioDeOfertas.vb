''' <summary>
''' Host of 018's offers calendar (ucCalendarioDeOfertas), which Almacenes > Ofertas > Calendario de
''' ofertas opens as a child of the main window after setting UcCalendarioDeOfertas1's properties.
''' </summary>
Public Class frmCalendarioDeOfertas
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCalendarioDeOfertas1 As dorveRa.ucCalendarioDeOfertas

    Public Sub New()
        UcCalendarioDeOfertas1 = New dorveRa.ucCalendarioDeOfertas With {.Name = "UcCalendarioDeOfertas1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 550)
        Controls.Add(UcCalendarioDeOfertas1)
        Name = "frmCalendarioDeOfertas"
        Text = "Calendario de ofertas"
    End Sub
End Class
