''' <summary>
''' Host of the product editor ucProducto (ucProductos opens it modally for a new, viewed or
''' changed product); the editor's CerrarElControl closes it.
''' </summary>
Public Class frmProducto
    Inherits Form
    Public WithEvents UcProducto1 As New ucProducto With {.Dock = DockStyle.Fill}

    Public Sub New()
        Name = "frmProducto"
        StartPosition = FormStartPosition.CenterScreen
        Size = New Size(1050, 720)
        Controls.Add(UcProducto1)
    End Sub

    Private Sub UcProducto1_CerrarElControl() Handles UcProducto1.CerrarElControl
        Close()
    End Sub
End Class
