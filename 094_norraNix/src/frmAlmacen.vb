''' <summary>
''' Hosts the warehouse editor ucAlmacen for the warehouses list and for 055 and 068, which set
''' UcAlmacen1 and call its InicializarControl; closes when the control is done.
''' </summary>
Public Class frmAlmacen

    Private Sub UcAlmacen1_CerrarElControl() Handles UcAlmacen1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
