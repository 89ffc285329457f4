''' <summary>
''' Hosts the subcategory editor for ucSubCategorias; closes when the control is done.
''' </summary>
Public Class frmSubCategoria

    Private Sub UcSubCategoria1_CerrarElControl() Handles UcSubCategoria1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
