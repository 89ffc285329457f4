''' <summary>
''' The window ucNDCProveedor opens from a note's PDF button (its "Ver" cell); it is given
''' nothing to show.
''' </summary>
Public Class frmNotaDeCredito
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "frmNotaDeCredito"
        Text = "NOTA DE CREDITO"
    End Sub
End Class
