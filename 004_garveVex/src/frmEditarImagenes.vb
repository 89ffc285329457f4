''' <summary>
''' Picks the product's picture from a file; ucProducto adopts PBNormal's image when the dialog
''' closes, and none when it is cancelled.
''' </summary>
Public Class frmEditarImagenes
    Inherits Form
    Public PBNormal As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}

    Public Sub New()
        Text = "IMAGEN DEL PRODUCTO"
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(PBNormal)
    End Sub

    Private Sub frmEditarImagenes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Using Dialogo As New OpenFileDialog With {.Filter = "Imágenes|*.jpg;*.jpeg;*.png;*.bmp;*.gif"}
            If Dialogo.ShowDialog(Me) = DialogResult.OK Then PBNormal.Image = Image.FromFile(Dialogo.FileName)
        End Using
        Close()
    End Sub
End Class
