''' <summary>
''' The form the hidden, disabled menu item ImpresoraUSB shows (default instance); it holds
''' nothing else.
''' </summary>
Public Class frmImpresoraUSB
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "frmImpresoraUSB"
        Text = "Impresora USB"
    End Sub
End Class
