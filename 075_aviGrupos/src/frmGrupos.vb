''' <summary>
''' Hosts the group list that Personal > Catálogos > Grupos opens (046 sets UcGrupos1).
''' </summary>
Public Class frmGrupos
End Class
