''' <summary>
''' Holds 064's list of the zones of a bay (Almacenes > Configurar > Zonas).
''' </summary>
Public Class frmZonas

End Class
