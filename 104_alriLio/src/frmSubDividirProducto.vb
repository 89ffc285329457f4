''' <summary>
''' Host of the subdivision editor ucSubDividirProducto, which ucSDProductos opens for the chosen
''' purchased product after setting UcSubDividirProducto1's properties and calling its
''' InicializarControl; it closes when the control is done.
''' </summary>
Public Class frmSubDividirProducto
    Inherits System.Windows.Forms.Form

    Public WithEvents UcSubDividirProducto1 As ucSubDividirProducto

    Public Sub New()
        UcSubDividirProducto1 = New ucSubDividirProducto With {.Name = "UcSubDividirProducto1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1200, 700)
        Controls.Add(UcSubDividirProducto1)
        Name = "frmSubDividirProducto"
        Text = "Sub división de producto"
    End Sub

    Private Sub UcSubDividirProducto1_CerrarElControl() Handles UcSubDividirProducto1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
