' Gathers one product record (purchase ids, identification, classification, storage location,
' currency and cost figures, dimensions, related products, photo and user) and forwards it to a
' frmGrabaEnSP instance for saving. Callers assign the write-only properties in any order. Each
' setter only stores its value in a private field, so none of the values can be read back through
' this class. The single exception is RegrabarRegistro. Assigning True to it pushes all stored
' values onto the form's same-named properties and then calls the form's RegrabarProcesoRegistro.
' The form and the fields live as long as this object, so successive saves share that state.
Imports System.Drawing.Bitmap
Imports System.Text.Encoding

''' <summary>
''' Collects a product record through write-only properties and hands it to frmGrabaEnSP. Nothing is
''' saved until RegrabarRegistro is set to True.
''' </summary>
Public Class clsRegistrarProductoSP
    ''' <summary>
    ''' One form instance per object, reused by every save made through this object.
    ''' </summary>
    Dim frmGESP As New frmGrabaEnSP

    ''' <summary>
    ''' Connection target fields. As Strings they stay a null reference until set, unlike the
    ''' numeric fields, which fall back to zero. They are handed to the form as they are.
    ''' </summary>
    Private _BaseDeDatos As String = Nothing
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            _BaseDeDatos = Value
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing unless assigned. No check is made here that it is non-empty before the save
    ''' runs.
    ''' </summary>
    Private _Servidor As String = Nothing
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            _Servidor = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing on an Integer, Decimal or Boolean field means 0 or False, so unset numeric fields
    ''' are sent as zero.
    ''' </summary>
    Private _IdCompraE As Integer = Nothing
    Public WriteOnly Property IdCompraE() As Integer
        Set(ByVal Value As Integer)
            _IdCompraE = Value
        End Set
    End Property
    ''' <summary>
    ''' Integer, so an unset value reaches the form as 0 and cannot be told apart from a real 0. The
    ''' Object-typed IdCompraDO further down can carry Nothing instead.
    ''' </summary>
    Private _IdCompraD As Integer = Nothing
    Public WriteOnly Property IdCompraD() As Integer
        Set(ByVal Value As Integer)
            _IdCompraD = Value
        End Set
    End Property
    ''' <summary>
    ''' Object-typed fields are passed through as they are. Whatever the caller assigns, including
    ''' Nothing, reaches the form unchanged.
    ''' </summary>
    Private _NoIdentificacion As Object = Nothing
    Public WriteOnly Property NoIdentificacion() As Object
        Set(ByVal Value As Object)
            _NoIdentificacion = Value
        End Set
    End Property
    ''' <summary>
    ''' A String set to Nothing stays a null reference, so an unset product code is forwarded as
    ''' Nothing rather than as an empty string.
    ''' </summary>
    Private _Producto As String = Nothing
    Public WriteOnly Property Producto() As String
        Set(ByVal Value As String)
            _Producto = Value
        End Set
    End Property
    ''' <summary>
    ''' Decimal Nothing becomes 0D. For example, if Cantidad is never set, the form receives 0.
    ''' </summary>
    Private _Cantidad As Decimal = Nothing
    Public WriteOnly Property Cantidad() As Decimal
        Set(ByVal Value As Decimal)
            _Cantidad = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored without trimming or length checks. Any length limit is left to whatever the form does
    ''' with it.
    ''' </summary>
    Private _Descripcion As String = Nothing
    Public WriteOnly Property Descripcion() As String
        Set(ByVal Value As String)
            _Descripcion = Value
        End Set
    End Property
    Private _ClaveProdServ As String = Nothing
    Public WriteOnly Property ClaveProdServ() As String
        Set(ByVal Value As String)
            _ClaveProdServ = Value
        End Set
    End Property
    ''' <summary>
    ''' No initializer, so this starts as False like the other Boolean fields.
    ''' </summary>
    Private _ProductoPP As Boolean
    Public WriteOnly Property ProductoPP() As Boolean
        Set(ByVal Value As Boolean)
            _ProductoPP = Value
        End Set
    End Property
    ''' <summary>
    ''' The explicit False matches what the field would hold without an initializer, so it changes
    ''' nothing.
    ''' </summary>
    Private _KitArmado As Boolean = False
    Public WriteOnly Property KitArmado() As Boolean
        Set(ByVal Value As Boolean)
            _KitArmado = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored independently of CantidadSP. This class does not check whether the two values agree.
    ''' </summary>
    Private _RequiereSP As Boolean = False
    Public WriteOnly Property RequiereSP() As Boolean
        Set(ByVal Value As Boolean)
            _RequiereSP = Value
        End Set
    End Property
    ''' <summary>
    ''' Left at 0 unless the caller sets it.
    ''' </summary>
    Private _CantidadSP As Integer = 0
    Public WriteOnly Property CantidadSP() As Integer
        Set(ByVal Value As Integer)
            _CantidadSP = Value
        End Set
    End Property
    Private _Presentacion As Object = Nothing
    Public WriteOnly Property Presentacion() As Object
        Set(ByVal Value As Object)
            _Presentacion = Value
        End Set
    End Property
    ''' <summary>
    ''' Like the other Decimal fields, an unset content value is sent as 0.
    ''' </summary>
    Private _Contenido As Decimal = Nothing
    Public WriteOnly Property Contenido() As Decimal
        Set(ByVal Value As Decimal)
            _Contenido = Value
        End Set
    End Property
    Private _ClaveUnidad As Object = Nothing
    Public WriteOnly Property ClaveUnidad() As Object
        Set(ByVal Value As Object)
            _ClaveUnidad = Value
        End Set
    End Property
    Private _Marca As Object = Nothing
    Public WriteOnly Property Marca() As Object
        Set(ByVal Value As Object)
            _Marca = Value
        End Set
    End Property
    Private _Departamento As Object = Nothing
    Public WriteOnly Property Departamento() As Object
        Set(ByVal Value As Object)
            _Departamento = Value
        End Set
    End Property
    Private _Familia As Object = Nothing
    Public WriteOnly Property Familia() As Object
        Set(ByVal Value As Object)
            _Familia = Value
        End Set
    End Property
    Private _Almacen As Object = Nothing
    Public WriteOnly Property Almacen() As Object
        Set(ByVal Value As Object)
            _Almacen = Value
        End Set
    End Property
    Private _Nave As Object = Nothing
    Public WriteOnly Property Nave() As Object
        Set(ByVal Value As Object)
            _Nave = Value
        End Set
    End Property
    Private _Zona As Object = Nothing
    Public WriteOnly Property Zona() As Object
        Set(ByVal Value As Object)
            _Zona = Value
        End Set
    End Property
    Private _Anaquel As Object = Nothing
    Public WriteOnly Property Anaquel() As Object
        Set(ByVal Value As Object)
            _Anaquel = Value
        End Set
    End Property
    ''' <summary>
    ''' Currency code stays Nothing when unset. It is not used here to work out any of the cost
    ''' fields.
    ''' </summary>
    Private _Moneda As String = Nothing
    Public WriteOnly Property Moneda() As String
        Set(ByVal Value As String)
            _Moneda = Value
        End Set
    End Property
    ''' <summary>
    ''' The exchange rate is never applied in this class. Costo, CostoMN and TipoCambio each reach
    ''' the form exactly as the caller set them, so the caller must supply values that agree with
    ''' one another.
    ''' </summary>
    Private _TipoCambio As Decimal = Nothing
    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal Value As Decimal)
            _TipoCambio = Value
        End Set
    End Property
    Private _Costo As Decimal = Nothing
    Public WriteOnly Property Costo() As Decimal
        Set(ByVal Value As Decimal)
            _Costo = Value
        End Set
    End Property
    Private _CostoMN As Decimal = Nothing
    Public WriteOnly Property CostoMN() As Decimal
        Set(ByVal Value As Decimal)
            _CostoMN = Value
        End Set
    End Property
    ''' <summary>
    ''' Forwarded as given, with no range check. A value such as 150 or -5 passes through unchanged.
    ''' </summary>
    Private _PorcentajeDescuento As Decimal = Nothing
    Public WriteOnly Property PorcentajeDescuento() As Decimal
        Set(ByVal Value As Decimal)
            _PorcentajeDescuento = Value
        End Set
    End Property
    Private _CodigoAlterno As Object = Nothing
    Public WriteOnly Property CodigoAlterno() As Object
        Set(ByVal Value As Object)
            _CodigoAlterno = Value
        End Set
    End Property
    Private _Modelo As Object = Nothing
    Public WriteOnly Property Modelo() As Object
        Set(ByVal Value As Object)
            _Modelo = Value
        End Set
    End Property
    Private _Color As Object = Nothing
    Public WriteOnly Property Color() As Object
        Set(ByVal Value As Object)
            _Color = Value
        End Set
    End Property
    Private _Talla As Object = Nothing
    Public WriteOnly Property Talla() As Object
        Set(ByVal Value As Object)
            _Talla = Value
        End Set
    End Property
    ''' <summary>
    ''' Alto, Ancho and Largo are Integers that default to 0. Volumen is a separate field and is not
    ''' computed from them here.
    ''' </summary>
    Private _Alto As Integer = Nothing
    Public WriteOnly Property Alto() As Integer
        Set(ByVal Value As Integer)
            _Alto = Value
        End Set
    End Property
    Private _Ancho As Integer = Nothing
    Public WriteOnly Property Ancho() As Integer
        Set(ByVal Value As Integer)
            _Ancho = Value
        End Set
    End Property
    Private _Largo As Integer = Nothing
    Public WriteOnly Property Largo() As Integer
        Set(ByVal Value As Integer)
            _Largo = Value
        End Set
    End Property
    Private _Volumen As Decimal = Nothing
    Public WriteOnly Property Volumen() As Decimal
        Set(ByVal Value As Decimal)
            _Volumen = Value
        End Set
    End Property
    Private _Observaciones As Object = Nothing
    Public WriteOnly Property Observaciones() As Object
        Set(ByVal Value As Object)
            _Observaciones = Value
        End Set
    End Property
    ''' <summary>
    ''' The three related-product slots are independent Object fields. Any of them may be left as
    ''' Nothing.
    ''' </summary>
    Private _ProductoS1 As Object = Nothing
    Public WriteOnly Property ProductoS1() As Object
        Set(ByVal Value As Object)
            _ProductoS1 = Value
        End Set
    End Property
    Private _ProductoS2 As Object = Nothing
    Public WriteOnly Property ProductoS2() As Object
        Set(ByVal Value As Object)
            _ProductoS2 = Value
        End Set
    End Property
    Private _ProductoS3 As Object = Nothing
    Public WriteOnly Property ProductoS3() As Object
        Set(ByVal Value As Object)
            _ProductoS3 = Value
        End Set
    End Property
    Private _ProductoSP As Boolean = False
    Public WriteOnly Property ProductoSP() As Boolean
        Set(ByVal Value As Boolean)
            _ProductoSP = Value
        End Set
    End Property
    ''' <summary>
    ''' Object-typed, so an order detail id that was never set reaches the form as Nothing instead
    ''' of 0.
    ''' </summary>
    Private _IdPedidoD As Object = Nothing
    Public WriteOnly Property IdPedidoD() As Object
        Set(ByVal Value As Object)
            _IdPedidoD = Value
        End Set
    End Property
    ''' <summary>
    ''' Held as a plain Object with no type check, so the form receives whatever instance the caller
    ''' assigned.
    ''' </summary>
    Private _Fotografia As Object = Nothing
    Public WriteOnly Property Fotografia() As Object
        Set(ByVal Value As Object)
            _Fotografia = Value
        End Set
    End Property
    ''' <summary>
    ''' Left as Nothing if the caller never names a user.
    ''' </summary>
    Private _Usuario As String = Nothing
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            _Usuario = Value
        End Set
    End Property
    ''' <summary>
    ''' An unset date reaches the form as Date's default value, not as an empty value.
    ''' </summary>
    Private _Fecha As Date = Nothing
    Public WriteOnly Property Fecha() As Date
        Set(ByVal Value As Date)
            _Fecha = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike IdCompraE, this Object field can hold Nothing, so it can tell "not given" apart from
    ''' 0 when it reaches the form.
    ''' </summary>
    Private _IdCompraEO As Object = Nothing
    Public WriteOnly Property IdCompraEO() As Object
        Set(ByVal Value As Object)
            _IdCompraEO = Value
        End Set
    End Property
    Private _IdCompraDO As Object = Nothing
    Public WriteOnly Property IdCompraDO() As Object
        Set(ByVal Value As Object)
            _IdCompraDO = Value
        End Set
    End Property
    ''' <summary>
    ''' Boolean assigned Nothing, so this is False until set.
    ''' </summary>
    Private _CopiarPrecios As Boolean = Nothing
    Public WriteOnly Property CopiarPrecios() As Boolean
        Set(ByVal Value As Boolean)
            _CopiarPrecios = Value
        End Set
    End Property
    ''' <summary>
    ''' Passed through as Nothing when no earlier product is given.
    ''' </summary>
    Private _ProductoAnterior As Object = Nothing
    Public WriteOnly Property ProductoAnterior() As Object
        Set(ByVal Value As Object)
            _ProductoAnterior = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this to True triggers the save at once with the current field values. It must
    ''' therefore be set last. Setting it to False only stores the flag, and each True assignment
    ''' saves again.
    ''' </summary>
    Private _RegrabarRegistro As Boolean = Nothing
    ''' <summary>
    ''' Acts as a command rather than a stored setting. The form is only reached through this
    ''' setter.
    ''' </summary>
    Public WriteOnly Property RegrabarRegistro() As Boolean
        Set(ByVal Value As Boolean)
            ' The flag is stored before it is tested. It is never copied to the form, which gets
            ' its own RegrabarProcesoRegistro call instead.
            _RegrabarRegistro = Value
            ' Assigning False skips the save entirely. Assigning True twice saves twice with
            ' whatever the fields hold at that moment.
            If _RegrabarRegistro Then
                ' Runs synchronously inside the setter. Any exception thrown by the form's save
                ' surfaces at the caller's assignment statement, and the flag has already been set
                ' to True by then.
                RegrabarProcesoRegistro()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every field is copied to the form before the form's save is called. Fields are never cleared
    ''' afterwards, so a later save on this object reuses any value not set again.
    ''' </summary>
    Private Sub RegrabarProcesoRegistro()
        ' The With block evaluates frmGESP once. Because that same instance is reused, all of its
        ' properties are overwritten on every save, so nothing from an earlier call survives on
        ' the form except through these fields.
        With frmGESP
            ' The connection values are copied first, along with the rest, in one straight run
            ' with no branching. Every stored field is assigned on every save, whether or not the
            ' caller set it.
            .BaseDeDatos = _BaseDeDatos
            .Servidor = _Servidor
            .IdCompraE = _IdCompraE
            .IdCompraD = _IdCompraD
            ' Object fields go across as references. Nothing assigned by the caller stays Nothing
            ' on the form.
            .NoIdentificacion = _NoIdentificacion
            .Producto = _Producto
            .Cantidad = _Cantidad
            .Descripcion = _Descripcion
            .ClaveProdServ = _ClaveProdServ
            .ProductoPP = _ProductoPP
            .KitArmado = _KitArmado
            .RequiereSP = _RequiereSP
            .CantidadSP = _CantidadSP
            .Presentacion = _Presentacion
            .Contenido = _Contenido
            .ClaveUnidad = _ClaveUnidad
            .Marca = _Marca
            .Departamento = _Departamento
            .Familia = _Familia
            .Almacen = _Almacen
            .Nave = _Nave
            .Zona = _Zona
            .Anaquel = _Anaquel
            .Moneda = _Moneda
            ' TipoCambio, Costo and CostoMN are copied as three separate values, with no
            ' arithmetic between them.
            .TipoCambio = _TipoCambio
            .Costo = _Costo
            .CostoMN = _CostoMN
            .PorcentajeDescuento = _PorcentajeDescuento
            .CodigoAlterno = _CodigoAlterno
            .Modelo = _Modelo
            .Color = _Color
            .Talla = _Talla
            ' Dimensions that were left unset arrive as 0, not as missing values.
            .Alto = _Alto
            .Ancho = _Ancho
            .Largo = _Largo
            .Volumen = _Volumen
            .Observaciones = _Observaciones
            .ProductoS1 = _ProductoS1
            .ProductoS2 = _ProductoS2
            .ProductoS3 = _ProductoS3
            .ProductoSP = _ProductoSP
            .IdPedidoD = _IdPedidoD
            .Fotografia = _Fotografia
            .Usuario = _Usuario
            ' An unset Fecha arrives as Date.MinValue.
            .Fecha = _Fecha
            .IdCompraEO = _IdCompraEO
            .IdCompraDO = _IdCompraDO
            ' Sent as False unless the caller set it to True.
            .CopiarPrecios = _CopiarPrecios
            .ProductoAnterior = _ProductoAnterior

            ' Called only after every property has been assigned, so the form's save sees the
            ' whole record from this call rather than a partly updated mix.
            .RegrabarProcesoRegistro()
        End With
    End Sub

End Class
