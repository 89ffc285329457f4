''' <summary>
''' Host of 004's product editor (garveVex.ucProducto) for a purchase line: the purchase screens
''' set UcProducto1's properties, show it as a dialog and read the line back when its Salir is "A".
''' </summary>
Public Class frmCapturarProducto
    Inherits System.Windows.Forms.Form

    Public WithEvents UcProducto1 As garveVex.ucProducto

    Public Sub New()
        UcProducto1 = New garveVex.ucProducto With {.Name = "UcProducto1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1050, 720)
        Controls.Add(UcProducto1)
        Name = "frmCapturarProducto"
    End Sub

    Private Sub UcProducto1_CerrarElControl() Handles UcProducto1.CerrarElControl
        Me.Close()
    End Sub
End Class
