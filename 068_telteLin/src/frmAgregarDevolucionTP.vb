''' <summary>
''' Host of ucAgregarDevolucionTP (the purchases a return starts from), which the returns list's
''' Agregar button opens after setting its properties.
''' </summary>
Public Class frmAgregarDevolucionTP
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcAgregarDevolucionTP1 As ucAgregarDevolucionTP

    Public Sub New()
        UcAgregarDevolucionTP1 = New ucAgregarDevolucionTP With {.Name = "UcAgregarDevolucionTP1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 550)
        Controls.Add(UcAgregarDevolucionTP1)
        Name = "frmAgregarDevolucionTP"
        Text = "Agregar devolución a proveedor"
    End Sub
End Class
