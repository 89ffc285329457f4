''' <summary>
''' Hosts ucAbonosYProductos: the instalments, payments and products of one credit, which
''' ucCXCobrar opens as a dialog; it closes when the control asks to.
''' </summary>
Public Class frmAbonosYProductos
    Inherits Form

    Public WithEvents UcAbonosYProductos1 As New ucAbonosYProductos With {.Dock = DockStyle.Fill, .Name = "UcAbonosYProductos1"}

    Public Sub New()
        Name = "frmAbonosYProductos"
        Text = "Abonos y productos"
        ClientSize = New Size(1000, 600)
        Controls.Add(UcAbonosYProductos1)
    End Sub

    Private Sub UcAbonosYProductos1_CerrarElControl() Handles UcAbonosYProductos1.CerrarElControl
        Close()
    End Sub
End Class
