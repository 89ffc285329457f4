''' <summary>
''' Hosts the product or service editor for ucProductosYServicios; closes when the control is done.
''' </summary>
Public Class frmProductoOServicio

    Private Sub UcProductoOServicio1_CerrarElControl() Handles UcProductoOServicio1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
