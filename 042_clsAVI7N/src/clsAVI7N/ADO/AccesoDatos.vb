Namespace clsAVI7N.ADO.AccesoDatos
''' <summary>
''' Renglón de datos de un registro elegido: 015 InfoRegistroSeleccionTerminada lo guarda como
''' DatosInicialRegistro. Nadie lee aún sus miembros, así que no tiene ninguno.
''' </summary>
Public Class InfoRow
End Class
End Namespace
