''' <summary>
''' Host of UcSeleccionarProductos (the products of a customer's sales to return), which
''' ucNotaDeCredito opens after setting its properties; the control's SalirDelControl closes it.
''' </summary>
Public Class frmSeleccionarProductos
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcSeleccionarProductos1 As UcSeleccionarProductos

    Public Sub New()
        UcSeleccionarProductos1 = New UcSeleccionarProductos With {.Name = "UcSeleccionarProductos1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 600)
        Controls.Add(UcSeleccionarProductos1)
        Name = "frmSeleccionarProductos"
        Text = "Seleccionar productos"
    End Sub

    Private Sub UcSeleccionarProductos1_SalirDelControl() Handles UcSeleccionarProductos1.SalirDelControl
        Close()
    End Sub
End Class
