''' <summary>
''' Collects one sale or quote line through write-only properties and forwards it to a frmGrabaEnSP
''' instance created once in the constructor. Setting ProcesarVenta or ProcesarCotizacion to True,
''' after all values are set, starts the matching save.
''' </summary>
Public Class clsRegistrarProductoSP
    'Definimos el objeto que ejecuta el SP
    Private frmGESP As frmGrabaEnSP

    'Definimos las Propiedades
    Private _BaseDeDatos As String = Nothing
    Private _Servidor As String = Nothing
    ''' <summary>
    ''' Numeric ids and amounts start at 0, so anything the caller never sets is forwarded as 0.
    ''' </summary>
    Private _IdEncabezado As Integer = 0
    Private _IdDetalle As Integer = 0
    ''' <summary>
    ''' Cliente and Vendedor are Integer keys forwarded as given, and 0 when never set.
    ''' </summary>
    Private _Cliente As Integer = 0
    Private _Vendedor As Integer = 0
    ''' <summary>
    ''' Percentages are stored as given; no range is checked here.
    ''' </summary>
    Private _PorcentajeDeComision As Decimal = 0
    Private _Descripcion As String = Nothing
    Private _Cantidad As Decimal = 0
    Private _Moneda As String = Nothing
    Private _TipoCambio As Decimal = 0
    Private _PrecioPorUnidad As Decimal = 0
    Private _PrecioPorUnidadMN As Decimal = 0
    Private _PorcentajeDeDescuento As Decimal = 0
    Private _PrecioFinal As Decimal = 0
    Private _PrecioFinalMN As Decimal = 0
    Private _ListaDePrecios As Integer = 0
    ''' <summary>
    ''' NumeroDeSerie is typed Object but starts as a boxed 0, while IdCompraE and IdCompraD start
    ''' as Nothing. An unset serial is therefore sent as 0, and unset purchase ids as Nothing.
    ''' </summary>
    Private _NumeroDeSerie As Object = 0
    Private _IdCompraE As Object = Nothing
    Private _IdCompraD As Object = Nothing
    ''' <summary>
    ''' These are two-dimensional Object arrays with no initializer, so ImpRet and ImpTra stay
    ''' Nothing until they are set.
    ''' </summary>
    Private _ImpRet As Object(,)
    Private _ImpTra As Object(,)
    Private _KitArmado As Integer = 0
    Private _RequiereSP As Integer = 0
    Private _ProductoSP As Integer = 0
    ''' <summary>
    ''' ArrSubPro is also a two-dimensional array and defaults to Nothing.
    ''' </summary>
    Private _ArrSubPro As Object(,) = Nothing
    'Variables de State
    Private _ProcesarVenta As Boolean = False
    ''' <summary>
    ''' The two flags are independent; each setter stores only its own flag and starts only its own
    ''' save.
    ''' </summary>
    Private _ProcesarCotizacion As Boolean = False
    'Creamos una nueva instancia de la Clase
    Public Sub New()
        'Definimos la instancia
        frmGESP = New frmGrabaEnSP
    End Sub
    'Definimos las Propiedades
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            _BaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            _Servidor = value
        End Set
    End Property
    Public WriteOnly Property IdEncabezado() As Integer
        Set(ByVal value As Integer)
            _IdEncabezado = value
        End Set
    End Property
    Public WriteOnly Property IdDetalle() As Integer
        Set(ByVal value As Integer)
            _IdDetalle = value
        End Set
    End Property
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            _Cliente = value
        End Set
    End Property
    Public WriteOnly Property Vendedor() As Integer
        Set(ByVal value As Integer)
            _Vendedor = value
        End Set
    End Property
    Public WriteOnly Property PorcentajeDeComision() As Decimal
        Set(ByVal value As Decimal)
            _PorcentajeDeComision = value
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
    Public WriteOnly Property PorcentajeDeDescuento() As Decimal
        Set(ByVal value As Decimal)
            _PorcentajeDeDescuento = value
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
    Public WriteOnly Property ListaDePrecios() As Integer
        Set(ByVal value As Integer)
            _ListaDePrecios = value
        End Set
    End Property
    Public WriteOnly Property NumeroDeSerie() As Object
        Set(ByVal value As Object)
            ' Accepts a value of any type and forwards it unchanged.
            _NumeroDeSerie = value
        End Set
    End Property
    Public WriteOnly Property IdCompraE() As Object
        Set(ByVal value As Object)
            _IdCompraE = value
        End Set
    End Property
    Public WriteOnly Property IdCompraD() As Object
        Set(ByVal value As Object)
            _IdCompraD = value
        End Set
    End Property
    Public WriteOnly Property ImpRet() As Object
        Set(ByVal value As Object)
            ' The property takes Object but the field is a two-dimensional Object array, so the
            ' value is converted on assignment. Anything other than such an array or Nothing
            ' raises InvalidCastException here, not when the save runs.
            _ImpRet = value
        End Set
    End Property
    Public WriteOnly Property ImpTra() As Object
        Set(ByVal value As Object)
            ' The same conversion rule as ImpRet applies to ImpTra.
            _ImpTra = value
        End Set
    End Property
    Public WriteOnly Property KitArmado() As Integer
        Set(ByVal value As Integer)
            _KitArmado = value
        End Set
    End Property
    Public WriteOnly Property RequiereSP() As Integer
        Set(ByVal value As Integer)
            _RequiereSP = value
        End Set
    End Property
    Public WriteOnly Property ProductoSP() As Integer
        Set(ByVal value As Integer)
            _ProductoSP = value
        End Set
    End Property
    Public WriteOnly Property ArrSubPro() As Object
        Set(ByVal value As Object)
            ' The same conversion rule as ImpRet applies to ArrSubPro.
            _ArrSubPro = value
        End Set
    End Property
    'Esta propiedad, y SOLO esta, sera la que bloqueara o desbloquara el array
    ' por ende cuando la osta en True cambiara de estado y nos permitira operar
    Public WriteOnly Property ProcesarVenta() As Boolean
        Set(ByVal value As Boolean)
            ' Each assignment of True runs the sale save again with the current fields; False only
            ' stores the flag.
            _ProcesarVenta = value
            If _ProcesarVenta = True Then
                IniciarProcesoVenta()
            End If
        End Set
    End Property
    'Esta propiedad, y SOLO esta, sera la que bloqueara o desbloquara el array
    ' por ende cuando la osta en True cambiara de estado y nos permitira operar
    Public WriteOnly Property ProcesarCotizacion() As Boolean
        Set(ByVal value As Boolean)
            ' Follows the same trigger rule as ProcesarVenta, but for the quote save.
            _ProcesarCotizacion = value
            If _ProcesarCotizacion = True Then
                IniciarProcesoCotizacion()
            End If
        End Set
    End Property
    'Iniciar el proceso del Grabado
    Public Sub IniciarProcesoCotizacion()
        'Cargamos los parametros del SP
        With frmGESP
            ' Copies every field to the form on each call; fields are never reset, so reusing this
            ' object for another line carries over any value not set again.
            .BaseDeDatos = _BaseDeDatos
            .Servidor = _Servidor
            .IdEncabezado = _IdEncabezado
            .IdDetalle = _IdDetalle
            .Cliente = _Cliente
            .Vendedor = _Vendedor
            .PorcentajeDeComision = _PorcentajeDeComision
            .Descripcion = _Descripcion
            .Cantidad = _Cantidad
            .Moneda = _Moneda
            .TipoCambio = _TipoCambio
            .PrecioPorUnidad = _PrecioPorUnidad
            .PrecioPorUnidadMN = _PrecioPorUnidadMN
            .PorcentajeDeDescuento = _PorcentajeDeDescuento
            .PrecioFinal = _PrecioFinal
            .PrecioFinalMN = _PrecioFinalMN
            .ListaDePrecios = _ListaDePrecios
            .NumeroDeSerie = _NumeroDeSerie
            .IdCompraE = _IdCompraE
            .IdCompraD = _IdCompraD
            ' The arrays are handed over as references; this class makes no copy of them.
            .ImpRet = _ImpRet
            .ImpTra = _ImpTra
            .KitArmado = _KitArmado
            .RequiereSP = _RequiereSP
            .ProductoSP = _ProductoSP
            .ArrSubPro = _ArrSubPro
            ' The quote and sale routines pass the same parameters in the same order; only this
            ' final call differs.
            .IniciarProcesoCotizacion()
        End With
    End Sub
    'Iniciar el proceso del Grabado
    Public Sub IniciarProcesoVenta()
        'Cargamos los parametros del SP
        With frmGESP
            ' This is the same field copy as IniciarProcesoCotizacion, so any change to the
            ' parameter list must be made in both routines.
            .BaseDeDatos = _BaseDeDatos
            .Servidor = _Servidor
            .IdEncabezado = _IdEncabezado
            .IdDetalle = _IdDetalle
            .Cliente = _Cliente
            .Vendedor = _Vendedor
            .PorcentajeDeComision = _PorcentajeDeComision
            .Descripcion = _Descripcion
            .Cantidad = _Cantidad
            .Moneda = _Moneda
            .TipoCambio = _TipoCambio
            .PrecioPorUnidad = _PrecioPorUnidad
            .PrecioPorUnidadMN = _PrecioPorUnidadMN
            .PorcentajeDeDescuento = _PorcentajeDeDescuento
            .PrecioFinal = _PrecioFinal
            .PrecioFinalMN = _PrecioFinalMN
            .ListaDePrecios = _ListaDePrecios
            .NumeroDeSerie = _NumeroDeSerie
            .IdCompraE = _IdCompraE
            .IdCompraD = _IdCompraD
            .ImpRet = _ImpRet
            .ImpTra = _ImpTra
            .KitArmado = _KitArmado
            .RequiereSP = _RequiereSP
            .ProductoSP = _ProductoSP
            .ArrSubPro = _ArrSubPro
            ' The form's method is IniciarProcesoVentas, plural, unlike this class's
            ' IniciarProcesoVenta.
            .IniciarProcesoVentas()
        End With
    End Sub
End Class
