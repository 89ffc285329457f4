''' <summary>
''' Host of ucDevolucionDetalle (a return's lines), opened by the returns list and by the purchases
''' a return starts from; it hides and closes when the control raises CerrarElControl.
''' </summary>
Public Class frmDevolucionDetalle
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcDevolucionDetalle1 As ucDevolucionDetalle

    Public Sub New()
        UcDevolucionDetalle1 = New ucDevolucionDetalle With {.Name = "UcDevolucionDetalle1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 550)
        Controls.Add(UcDevolucionDetalle1)
        Name = "frmDevolucionDetalle"
        Text = "Devolución a proveedor"
    End Sub

    Private Sub UcDevolucionDetalle1_CerrarElControl() Handles UcDevolucionDetalle1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
