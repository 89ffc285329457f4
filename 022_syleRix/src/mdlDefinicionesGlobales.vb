''' <summary>
''' What ucConsultaPrecio reads and does not declare: the connection and warehouse its host sets,
''' the timer choice, the shared helpers, and the product lookup by code with its price lists.
''' </summary>
Module mdlDefinicionesGlobales
    Public pServidor As String
    Public pBaseDeDatos As String
    Public pAlmacen As Integer
    Public pHabilitarTimer As Boolean
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public oMantProductos As New clsAVI7N.clsMantProductos

    ''' <summary>
    ''' The product of the code typed, or of its bar code, in tables Producto and LDP (its price in each
    ''' list), as the till's lookup gives them for no customer. HuboError is 0 when the lookup ran.
    ''' </summary>
    Public Function BuscarElProductoEspecificado(BDD As String, SVR As String, Producto As String, ByRef Existencia As Integer,
                                                 ByRef AlmacenDeExistencia As Integer, Almacen As Integer, ByRef HuboError As Integer,
                                                 Fecha As Date) As DataSet
        HuboError = 0
        Return oMantProductos.DSDatosProductoVenta(BDD, SVR, Producto, "", 1, Almacen, 0, Fecha)
    End Function
End Module
