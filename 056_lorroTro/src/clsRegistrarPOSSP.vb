''' <summary>
''' Holds one payment line's values, set through write-only properties, and forwards them to a
''' frmGrabaPOSEnSP instance created once in the constructor. ProcesarPago must be set to True last,
''' after every value, because it starts the save at once.
''' </summary>
Public Class clsRegistrarPOSSP
    'Definimos el objeto que ejecuta el SP
    Private frmGPOSESP As frmGrabaPOSEnSP

    'Definimos las Propiedades
    Private _BaseDeDatos As String = Nothing
    Private _Servidor As String = Nothing
    ''' <summary>
    ''' The Integer ids default to 0, so an id never set is forwarded as 0.
    ''' </summary>
    Private _IdPOSE As Integer = 0
    Private _IdPOSD As Integer = 0
    Private _Codigo As String = Nothing
    Private _Descripcion As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so unset amounts are forwarded as 0, while unset
    ''' strings are forwarded as Nothing.
    ''' </summary>
    Private _Cantidad As Decimal = Nothing
    Private _Moneda As String = Nothing
    Private _TipoCambio As Decimal = Nothing
    Private _PrecioPorUnidad As Decimal = Nothing
    Private _PrecioPorUnidadMN As Decimal = Nothing
    Private _PrecioFinal As Decimal = Nothing
    Private _PrecioFinalMN As Decimal = Nothing
    Private _Usuario As String = Nothing
    'Variables de State
    Private _ProcesarPago As Boolean = False
    'Creamos una nueva instancia de la Clase
    Public Sub New()
        'Definimos la instancia
        frmGPOSESP = New frmGrabaPOSEnSP
    End Sub
    'Definimos las Propiedades
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            ' Setters only store the value; nothing reaches the form until IniciarProcesoPago
            ' runs.
            _BaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            _Servidor = value
        End Set
    End Property
    Public WriteOnly Property IdPOSE() As Integer
        Set(ByVal value As Integer)
            ' The value is stored as given; nothing here checks that it is non-zero.
            _IdPOSE = value
        End Set
    End Property
    Public WriteOnly Property IdPOSD() As Integer
        Set(ByVal value As Integer)
            _IdPOSD = value
        End Set
    End Property
    Public WriteOnly Property Codigo() As String
        Set(ByVal value As String)
            _Codigo = value
        End Set
    End Property
    Public WriteOnly Property Descripcion() As String
        Set(ByVal value As String)
            _Descripcion = value
        End Set
    End Property
    Public WriteOnly Property Cantidad() As Decimal
        Set(ByVal value As Decimal)
            _Cantidad = value
        End Set
    End Property
    Public WriteOnly Property Moneda() As String
        Set(ByVal value As String)
            _Moneda = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            _TipoCambio = value
        End Set
    End Property
    Public WriteOnly Property PrecioPorUnidad() As Decimal
        Set(ByVal value As Decimal)
            _PrecioPorUnidad = value
        End Set
    End Property
    Public WriteOnly Property PrecioPorUnidadMN() As Decimal
        Set(ByVal value As Decimal)
            _PrecioPorUnidadMN = value
        End Set
    End Property
    Public WriteOnly Property PrecioFinal() As Decimal
        Set(ByVal value As Decimal)
            _PrecioFinal = value
        End Set
    End Property
    Public WriteOnly Property PrecioFinalMN() As Decimal
        Set(ByVal value As Decimal)
            _PrecioFinalMN = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            _Usuario = value
        End Set
    End Property
    'Esta propiedad, y SOLO esta, sera la que bloqueara o desbloquara el array
    ' por ende cuando la osta en True cambiara de estado y nos permitira operar
    Public WriteOnly Property ProcesarPago() As Boolean
        Set(ByVal value As Boolean)
            ' Each assignment of True runs the save again with the current fields; False only
            ' stores the flag, which nothing else reads.
            _ProcesarPago = value
            If _ProcesarPago = True Then
                IniciarProcesoPago()
            End If
        End Set
    End Property
    'Iniciar el proceso del Grabado
    Public Sub IniciarProcesoPago()
        'Cargamos los parametros del SP
        With frmGPOSESP
            ' Every field is copied on each call and none is reset, so a second line saved through
            ' the same object reuses earlier values for any property the caller did not set again.
            .BaseDeDatos = _BaseDeDatos
            .Servidor = _Servidor
            .IdPOSE = _IdPOSE
            .IdPOSD = _IdPOSD
            .Codigo = _Codigo
            .Descripcion = _Descripcion
            .Cantidad = _Cantidad
            .Moneda = _Moneda
            .TipoCambio = _TipoCambio
            .PrecioPorUnidad = _PrecioPorUnidad
            .PrecioPorUnidadMN = _PrecioPorUnidadMN
            .PrecioFinal = _PrecioFinal
            .PrecioFinalMN = _PrecioFinalMN
            .Usuario = _Usuario
            ' This call runs only after every parameter above has been assigned, so the form
            ' receives the complete line.
            .IniciarProcesoProductoOServicio()
        End With
    End Sub
End Class
