''' <summary>
''' Hosts the employee-type list that Personal > Catálogos > Tipo de empleado opens (046 sets UcTiposDeEmpleado1).
''' </summary>
Public Class frmTiposDeEmpleado
End Class
