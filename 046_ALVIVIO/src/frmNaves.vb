''' <summary>
''' Holds 064's list of the warehouse's bays (Almacenes > Configurar > Naves).
''' </summary>
Public Class frmNaves

End Class
