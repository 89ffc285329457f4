''' <summary>
''' Adds no code; the docked report viewer is set up entirely in the designer.
''' </summary>
Public Class frmVentaOriginal

End Class
