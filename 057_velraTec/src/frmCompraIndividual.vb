''' <summary>
''' Host of the purchase capture ucCompraIndividual, which ucCompras shows as a dialog for a new,
''' changed, viewed or deleted purchase after setting UcCompraIndividual1's properties and calling
''' its InicializarControl; it closes when the control is done.
''' </summary>
Public Class frmCompraIndividual
    Inherits System.Windows.Forms.Form

    Public WithEvents UcCompraIndividual1 As ucCompraIndividual

    Public Sub New()
        UcCompraIndividual1 = New ucCompraIndividual With {.Name = "UcCompraIndividual1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1200, 700)
        Controls.Add(UcCompraIndividual1)
        Name = "frmCompraIndividual"
        Text = "Compra"
    End Sub

    Private Sub UcCompraIndividual1_CerrarElControl() Handles UcCompraIndividual1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
