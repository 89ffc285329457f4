''' <summary>
''' Help text of the payment captures (pbFormaDePago, the help icons): the text goes in tbMensaje and
''' the form is shown as a dialog.
''' </summary>
Public Class frmMensaje
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbMensaje As System.Windows.Forms.TextBox

    Public Sub New()
        tbMensaje = New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}
        ClientSize = New Size(520, 300)
        Controls.Add(tbMensaje)
        StartPosition = FormStartPosition.CenterParent
        Name = "frmMensaje"
        Text = "AVI7"
    End Sub
End Class
