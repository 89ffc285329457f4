''' <summary>
''' Declares no members; the designer partial class builds all of the panel's controls and layout.
''' </summary>
Public Class ucConsultaProducto

End Class
