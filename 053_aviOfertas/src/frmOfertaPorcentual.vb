''' <summary>
''' Host of the percentage offer editor (ucOfertaPorcentual), shown as a dialog by ucOfertas and by
''' 018's calendar after they set UcOfertaPorcentual1's properties; it closes when the control is done.
''' </summary>
Public Class frmOfertaPorcentual
    Inherits System.Windows.Forms.Form

    Public WithEvents UcOfertaPorcentual1 As ucOfertaPorcentual

    Public Sub New()
        UcOfertaPorcentual1 = New ucOfertaPorcentual With {.Name = "UcOfertaPorcentual1", .Dock = DockStyle.Fill}
        ClientSize = New Size(640, 560)
        Controls.Add(UcOfertaPorcentual1)
        Name = "frmOfertaPorcentual"
        Text = "Oferta por porcentaje"
    End Sub

    Private Sub UcOfertaPorcentual1_CerrarElControl() Handles UcOfertaPorcentual1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
