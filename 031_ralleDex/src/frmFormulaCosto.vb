''' <summary>
''' How the kit screen works out a kit's cost (its help picture pbComoCalcular opens it): the sum
''' of each component's cost times the quantity the kit takes of it.
''' </summary>
Public Class frmFormulaCosto
    Inherits Form

    Public Sub New()
        Name = "frmFormulaCosto"
        Text = "Cálculo del costo del kit"
        ClientSize = New Size(420, 90)
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                     .Text = "Costo del kit = Σ (costo del producto × cantidad en el kit)"})
    End Sub
End Class
