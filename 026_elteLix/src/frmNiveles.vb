''' <summary>
''' Hosts the grade-level list that Personal > Catálogos > Nivel de escalafón opens (046 sets UcNiveles1).
''' </summary>
Public Class frmNiveles
End Class
