Imports ralleDex
''' <summary>
''' Adds no logic of its own; the designer half docks ucKits to fill the whole form.
''' </summary>
Public Class frmKitDeProductos

End Class
