''' <summary>
''' Host of 052's accounts payable (ucCXPagar), which Terceros > Proveedores > Cuentas por pagar
''' opens as a child of the main window after setting UcCXPagar1's properties.
''' </summary>
Public Class frmCXPagar
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCXPagar1 As raltaTix.ucCXPagar

    Public Sub New()
        UcCXPagar1 = New raltaTix.ucCXPagar With {.Name = "UcCXPagar1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 600)
        Controls.Add(UcCXPagar1)
        Name = "frmCXPagar"
        Text = "Cuentas por pagar"
    End Sub
End Class
