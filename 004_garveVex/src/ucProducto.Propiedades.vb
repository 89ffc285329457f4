Imports clsBuscarP
Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

#Region "Propiedades publicas de solo escritura"
    ''' <summary>
    ''' Write-only: the server name is only stored in pSRV for other code of the class to use. The
    ''' setter itself opens nothing and validates nothing.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as SRV: the database name is stored exactly as given, with no trimming and no
    ''' check for an empty value.
    ''' </summary>
    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' The warehouse id is kept in pAlmacenCompra. If the host never sets it, it stays 0, the
    ''' Integer default.
    ''' </summary>
    Public WriteOnly Property AlmacenCompra() As Integer
        Set(ByVal value As Integer)
            pAlmacenCompra = value
        End Set
    End Property

    ' recibe el vector general de compras y precios
    Public Property DGyCP() As DataSet
        Get
            ' A DataSet is a reference type, so the getter hands back the very object the host
            ' set. Rows added or changed through it are seen on both sides.
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property IdCompraE() As Integer
        Set(ByVal value As Integer)
            pIdCompraE = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike IdCompraE, this id can be both set and read back, so the detail id travels in both
    ''' directions through pIdCompraD.
    ''' </summary>
    Public Property IdCompraD() As Integer
        Get
            Return pIdCompraD
        End Get
        Set(ByVal value As Integer)
            pIdCompraD = value
        End Set
    End Property
    ''' <summary>
    ''' This string also works in both directions. It is Nothing until something assigns it.
    ''' </summary>
    Public Property Producto() As String
        Get
            Return pProducto
        End Get
        Set(ByVal value As String)
            pProducto = value
        End Set
    End Property

    Public WriteOnly Property IdCompraEO() As Integer
        Set(ByVal value As Integer)
            pIdCompraEO = value
        End Set
    End Property

    Public WriteOnly Property IdCompraDO() As Integer
        Set(ByVal value As Integer)
            pIdCompraDO = value
        End Set
    End Property

    Public WriteOnly Property FormaDeIngreso() As String
        Set(ByVal value As String)
            pFormaDeIngreso = value
        End Set
    End Property

    Public WriteOnly Property ImpuestosIncluidos() As Boolean
        Set(ByVal value As Boolean)
            pImpuestosIncluidos = value
        End Set
    End Property

    ''' <summary>
    ''' With no As clause, the property and pOrdenDeCompra are Object, so any value is accepted and
    ''' stored without conversion.
    ''' </summary>
    Public WriteOnly Property OrdenDeCompra()
        Set(ByVal value)
            pOrdenDeCompra = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property TipoDeCambio() As Decimal
        Set(ByVal value As Decimal)
            pTipoCambio = value

            ' The custom format always shows at least two decimals and at most six, rounding the
            ' rest, with group separators taken from the current culture. In an en-US style
            ' culture, 17.5 shows as 17.50, 1234.123456 as 1,234.123456 and 18.1234567 as
            ' 18.123457. pTipoCambio keeps the unrounded value.
            tbTipoCambio.Text = Format(pTipoCambio, "###,###,###,##0.00####")
        End Set
    End Property

    Public WriteOnly Property Moneda() As String
        Set(ByVal value As String)
            pMoneda = value
            ' Nothing skips both the text box update and CambioDeTipoDeMoneda, so the previous
            ' text stays in place. An empty string still goes through.
            If Not IsNothing(pMoneda) Then
                tbMoneda.Text = pMoneda.Trim
                ' This runs after the text box has been filled, so CambioDeTipoDeMoneda sees the
                ' trimmed code there, while pMoneda keeps the value exactly as passed.
                CambioDeTipoDeMoneda()
            End If

        End Set
    End Property

    Public WriteOnly Property TipoMoneda() As String
        Set(ByVal value As String)
            pTipoMoneda = value
            ' Unlike Moneda, there is no Nothing check here, so callers must pass a string: Trim
            ' on Nothing throws NullReferenceException.
            tbMonedaDescripcion.Text = pTipoMoneda.Trim()
        End Set
    End Property

    Public WriteOnly Property PorcentajeDescuento() As Decimal
        Set(ByVal value As Decimal)
            pPorcentajeDescuento = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' The value is only stored. Like the other write-only settings, the setter does not touch the
    ''' controls, and the value waits for other code of the class to read it.
    ''' </summary>
    Public WriteOnly Property CostoPorUnidad() As Decimal
        Set(ByVal value As Decimal)
            pCostoPorUnidad = value
        End Set
    End Property

    ''' <summary>
    ''' This setter and the two below fill the three values that the comment at their fields ties to
    ''' the observations window. Each one is just stored.
    ''' </summary>
    Public WriteOnly Property CantidadPorConversion() As Decimal
        Set(ByVal value As Decimal)
            pCantidadPorConversion = value
        End Set
    End Property

    Public WriteOnly Property CantidadParaSubdivision() As Decimal
        Set(ByVal value As Decimal)
            pCantidadParaSubdivision = value
        End Set
    End Property

    Public WriteOnly Property CostoParaSubdivision() As Decimal
        Set(ByVal value As Decimal)
            pCostoParaSubdivision = value
        End Set
    End Property


#End Region

#Region "propiedades publicas de solo lectura"

    ''' <summary>
    ''' There is no setter, so only code inside the class can change pDatosModificados. It reads
    ''' False until then.
    ''' </summary>
    Public ReadOnly Property DatosModificados() As Boolean
        Get
            Return pDatosModificados
        End Get
    End Property

    Public ReadOnly Property Salir() As String
        Get
            Return pSalir
        End Get
    End Property

    ''' <summary>
    ''' This reads 0 until code of the class sets pCantidad, so a host that reads it before a
    ''' capture gets zero, not an error.
    ''' </summary>
    Public ReadOnly Property Cantidad() As Decimal
        Get
            Return pCantidad
        End Get
    End Property
    ''' <summary>
    ''' pDescripcion is an untyped Object, so this getter converts it to String at run time. Nothing
    ''' stays Nothing, and a number would come back as its text.
    ''' </summary>
    Public ReadOnly Property Descripcion() As String
        Get
            Return pDescripcion
        End Get
    End Property
    ''' <summary>
    ''' With no As clause, Presentacion, ClaveMedida, Unidad, ClaveSAT, ImpRet and ImpTra all return
    ''' Object, so callers must cast the value themselves.
    ''' </summary>
    Public ReadOnly Property Presentacion()
        Get
            Return pPresentacion
        End Get
    End Property

    Public ReadOnly Property Contenido() As Decimal
        Get
            Return pContenido
        End Get
    End Property

    ''' <summary>
    ''' The backing field is a String, but the property returns it as Object.
    ''' </summary>
    Public ReadOnly Property ClaveMedida()
        Get
            Return pClaveMedida
        End Get
    End Property

    Public ReadOnly Property Unidad()
        Get
            Return pUnidad
        End Get
    End Property

    Public ReadOnly Property PrecioUnitario() As Decimal
        Get
            Return pPrecioUnitario
        End Get
    End Property

    Public ReadOnly Property PrecioUnitarioMN() As Decimal
        Get
            Return pPrecioUnitarioMN
        End Get
    End Property

    Public ReadOnly Property DescuentoUnitario() As Decimal
        Get
            Return pDescuentoUnitario
        End Get
    End Property

    Public ReadOnly Property ClaveSAT()
        Get
            Return pClaveSAT
        End Get
    End Property

    Public ReadOnly Property ImpRet()
        Get
            Return pImpRet
        End Get
    End Property
    Public ReadOnly Property ImpTra()
        Get
            Return pImpTra
        End Get
    End Property
#End Region

#Region "Variables privadas"

    'variables que definen al rs

    'variables para el tipo de moneda y cambio

    'tres variables que a partir de la ventana de observaciones se recuperan

#End Region

#Region "Variables publicas para envío al formulario que le llama"

#End Region

End Class
