''' <summary>
''' Collects a product line edited in ucProducto and hands it to frmGrabaEnSP, which rewrites it
''' in the background. Nothing is saved until RegrabarRegistro is set to True.
''' </summary>
Public Class clsRegistrarProductoSP
    Public BaseDeDatos As String
    Public Servidor As String
    Public IdCompraE As Integer
    Public IdCompraD As Integer
    Public NoIdentificacion As Object
    Public Producto As String
    Public Cantidad As Decimal
    Public Descripcion As String
    Public ClaveProdServ As String
    Public ProductoPP As Boolean
    Public KitArmado As Boolean
    Public RequiereSP As Boolean
    Public CantidadSP As Integer
    Public Presentacion As Object
    Public Contenido As Decimal
    Public ClaveUnidad As Object
    Public Marca As Object
    Public Departamento As Object
    Public Familia As Object
    Public Almacen As Object
    Public Nave As Object
    Public Zona As Object
    Public Anaquel As Object
    Public Moneda As String
    Public TipoCambio As Decimal
    Public Costo As Decimal
    Public CostoMN As Decimal
    Public PorcentajeDescuento As Decimal
    Public CodigoAlterno As Object
    Public Modelo As Object
    Public Color As Object
    Public Talla As Object
    Public Alto As Integer
    Public Ancho As Integer
    Public Largo As Integer
    Public Volumen As Decimal
    Public Observaciones As Object
    Public ProductoS1 As Object
    Public ProductoS2 As Object
    Public ProductoS3 As Object
    Public ProductoSP As Boolean
    Public IdPedidoD As Object
    Public Fotografia As Object
    Public Usuario As String
    Public Fecha As Date
    Public IdCompraEO As Object
    Public IdCompraDO As Object

    Public WriteOnly Property RegrabarRegistro() As Boolean
        Set(ByVal Value As Boolean)
            If Not Value Then Exit Property
            Dim frmGESP As New frmGrabaEnSP
            With frmGESP
                .BaseDeDatos = BaseDeDatos
                .Servidor = Servidor
                .IdCompraE = IdCompraE
                .IdCompraD = IdCompraD
                .NoIdentificacion = NoIdentificacion
                .Producto = Producto
                .Cantidad = Cantidad
                .Descripcion = Descripcion
                .ClaveProdServ = ClaveProdServ
                .ProductoPP = ProductoPP
                .KitArmado = KitArmado
                .RequiereSP = RequiereSP
                .CantidadSP = CantidadSP
                .Presentacion = Presentacion
                .Contenido = Contenido
                .ClaveUnidad = ClaveUnidad
                .Marca = Marca
                .Departamento = Departamento
                .Familia = Familia
                .Almacen = Almacen
                .Nave = Nave
                .Zona = Zona
                .Anaquel = Anaquel
                .Moneda = Moneda
                .TipoCambio = TipoCambio
                .Costo = Costo
                .CostoMN = CostoMN
                .PorcentajeDescuento = PorcentajeDescuento
                .CodigoAlterno = CodigoAlterno
                .Modelo = Modelo
                .Color = Color
                .Talla = Talla
                .Alto = Alto
                .Ancho = Ancho
                .Largo = Largo
                .Volumen = Volumen
                .Observaciones = Observaciones
                .ProductoS1 = ProductoS1
                .ProductoS2 = ProductoS2
                .ProductoS3 = ProductoS3
                .ProductoSP = ProductoSP
                .IdPedidoD = IdPedidoD
                .Fotografia = Fotografia
                .Usuario = Usuario
                .Fecha = Fecha
                .IdCompraEO = IdCompraEO
                .IdCompraDO = IdCompraDO
                .RegrabarProcesoRegistro()
            End With
        End Set
    End Property
End Class
