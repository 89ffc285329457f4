''' <summary>
''' Hosts the work-schedule list that Personal > Catálogos > Horarios opens (046 sets UcHorarios1).
''' </summary>
Public Class frmHorarios
End Class
