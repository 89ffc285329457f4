''' <summary>
''' The seller of a sale, opened from 051's viewer (btnVendedor), which hands it nothing but its
''' place on the screen; no seller screen is in the first commit, so it shows an empty window.
''' </summary>
Public Class frmVendedor
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.ClientSize = New Size(400, 200)
        Me.Name = "frmVendedor"
        Me.Text = "Vendedor"
    End Sub
End Class
