''' <summary>
''' Host of 068's returns to suppliers list (ucDevolucionesProveedor), which Terceros > Proveedores >
''' Devoluciones a proveedor opens as a child of the main window after setting its properties.
''' </summary>
Public Class frmDevolucionesAProveedor
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcDevolucionesProveedor1 As telteLin.ucDevolucionesProveedor

    Public Sub New()
        UcDevolucionesProveedor1 = New telteLin.ucDevolucionesProveedor With {.Name = "UcDevolucionesProveedor1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 550)
        Controls.Add(UcDevolucionesProveedor1)
        Name = "frmDevolucionesAProveedor"
        Text = "Devoluciones a proveedor"
    End Sub
End Class
