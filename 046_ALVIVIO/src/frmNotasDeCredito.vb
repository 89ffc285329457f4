''' <summary>
''' Host of 065's customer credit notes list (ucNotasDeCredito), which Ventas > Notas de crédito >
''' Devolución and Terceros > Clientes > Devoluciones > Devolución open as a child of the main window.
''' </summary>
Public Class frmNotasDeCredito
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcNotasDeCredito1 As lorleBex.ucNotasDeCredito

    Public Sub New()
        UcNotasDeCredito1 = New lorleBex.ucNotasDeCredito With {.Name = "UcNotasDeCredito1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 600)
        Controls.Add(UcNotasDeCredito1)
        Name = "frmNotasDeCredito"
        Text = "Notas de crédito"
    End Sub
End Class
