''' <summary>
''' The rest of frmBuscarProducto, whose form and designer files are 070's (linked in the
''' project): the flag its Escape handler sets. Each caller keeps its own CerrarPorEscape, so it
''' reads this one from the form after ShowDialog.
''' </summary>
Partial Class frmBuscarProducto
    Public Property CerrarPorEscape As Boolean = False
End Class
