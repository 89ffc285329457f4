''' <summary>
''' Hosts the product and service category editor for ucCategoriasPYS; closes when the control is done.
''' </summary>
Public Class frmCategoriaPYS

    Private Sub UcCategoria1_CerrarElControl() Handles UcCategoria1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
