''' <summary>
''' Host of the purchase capture ucCompra, which other parts (conversions, transfers, purchase
''' reports) open after setting UcCompra1's properties and calling its InicializarControl; it
''' closes when the control is done.
''' </summary>
Public Class frmCompra
    Inherits System.Windows.Forms.Form

    Public WithEvents UcCompra1 As ucCompra

    Public Sub New()
        UcCompra1 = New ucCompra With {.Name = "UcCompra1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1200, 700)
        Controls.Add(UcCompra1)
        Name = "frmCompra"
        Text = "Compra"
    End Sub

    Private Sub UcCompra1_CerrarElControl() Handles UcCompra1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
