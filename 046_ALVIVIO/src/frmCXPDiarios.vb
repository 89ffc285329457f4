''' <summary>
''' Host of 006's daily supplier payments (ucCXPDiaria), which Terceros > Proveedores > Pagos
''' diarios opens as a child of the main window after setting UcCXPDiaria1's properties.
''' </summary>
Public Class frmCXPDiarios
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCXPDiaria1 As aviCXPDiaria.ucCXPDiaria

    Public Sub New()
        UcCXPDiaria1 = New aviCXPDiaria.ucCXPDiaria With {.Name = "UcCXPDiaria1", .Dock = DockStyle.Fill}
        ClientSize = New Size(800, 500)
        Controls.Add(UcCXPDiaria1)
        Name = "frmCXPDiarios"
        Text = "Pagos diarios"
    End Sub
End Class
