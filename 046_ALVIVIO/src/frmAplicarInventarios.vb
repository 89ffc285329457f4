''' <summary>
''' No code here; the designer part fills the window with the inventory-posting control.
''' </summary>
Public Class frmAplicarInventarios

End Class
