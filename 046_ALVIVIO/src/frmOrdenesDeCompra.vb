''' <summary>
''' Host of 016's purchase orders list (ucOrdenesDeCompra), which Compras > Ordenes de compra opens
''' as a child of the main window after setting UcOrdenesDeCompra1's properties and calling
''' InicializarControl.
''' </summary>
Public Class frmOrdenesDeCompra
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcOrdenesDeCompra1 As bellaVia.ucOrdenesDeCompra

    Public Sub New()
        UcOrdenesDeCompra1 = New bellaVia.ucOrdenesDeCompra With {.Name = "UcOrdenesDeCompra1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 600)
        Controls.Add(UcOrdenesDeCompra1)
        Name = "frmOrdenesDeCompra"
        Text = "Ordenes de compra"
    End Sub
End Class
