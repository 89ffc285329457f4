''' <summary>
''' Búsqueda de un proveedor (016, 057 y 104 la llaman): abre la búsqueda genérica (clsBuscar.frmBuscar) sobre la
''' tabla o vista y los campos que recibe y devuelve la llave y la descripción del registro elegido.
''' </summary>
Public Class clsBuscarProveedor

    ''' <summary>
    ''' Muestra la búsqueda en modo modal. Registro y Descripcion se llenan solo si el usuario
    ''' aceptó un registro; si cierra o sale con Esc, conservan lo que traían.
    ''' </summary>
    Public Sub BuscarProveedor(ByVal Servidor As String, ByVal BaseDeDatos As String, ByVal TablaOVista As Object,
                              ByVal CampoLlave As Object, ByVal CampoDescripcion As Object,
                              ByRef Registro As Object, ByRef Descripcion As Object)
        Dim Aceptado As Boolean = False
        Dim oFrmBuscar As New clsBuscar.frmBuscar
        With oFrmBuscar
            .UcBuscar1.Servidor = Servidor
            .UcBuscar1.BaseDeDatos = BaseDeDatos
            .UcBuscar1.TablaOVista = TablaOVista
            .UcBuscar1.CampoLlave = CampoLlave
            .UcBuscar1.CampoDescripcion = CampoDescripcion
            .UcBuscar1.CampoFotografia = Nothing
            AddHandler .UcBuscar1.SeleccionTerminada, Sub() Aceptado = True
            .Visible = False
            .ShowDialog()
            If Aceptado Then
                Registro = .UcBuscar1.Registro
                Descripcion = .UcBuscar1.Descripcion
            End If
        End With
        oFrmBuscar.Dispose()
    End Sub

End Class
