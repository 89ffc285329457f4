''' <summary>
''' Hosts the positions list that Personal > Catálogos > Plazas opens (046 sets UcPlazas1).
''' </summary>
Public Class frmPlazas
End Class
