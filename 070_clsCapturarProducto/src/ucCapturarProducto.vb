Imports System
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every property is set-only and stores its value without validation. The last assignment
    ''' wins, and the host cannot read a value back through the property.
    ''' </summary>
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal Value As Date)
            pFechaDeOperacion = Value
        End Set
    End Property

    Public WriteOnly Property IdVentaE() As Integer
        Set(ByVal Value As Integer)
            pIdVentaE = Value
        End Set
    End Property

    Public WriteOnly Property IdVentaD() As Integer
        Set(ByVal Value As Integer)
            pIdVentaD = Value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property

    Public WriteOnly Property Caja() As Integer
        Set(ByVal Value As Integer)
            pCaja = Value
        End Set
    End Property

    Public WriteOnly Property Operacion() As Integer
        Set(ByVal Value As Integer)
            pOperacion = Value
        End Set
    End Property

    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property

    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal Value As String)
            pMonedaNacional = Value
        End Set
    End Property

    Public WriteOnly Property MonedaVenta() As String
        Set(ByVal Value As String)
            pMonedaVenta = Value
        End Set
    End Property

    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal Value As Decimal)
            pTipoCambio = Value
        End Set
    End Property

    ''' <summary>
    ''' With no declared type, both the property and its Value parameter are Object, so assignments
    ''' of any type are accepted.
    ''' </summary>
    Public WriteOnly Property Prefijo()
        Set(ByVal Value)
            pPrefijo = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a DataSet stores the reference, not a copy. Later changes the caller makes to that
    ''' DataSet's tables are therefore seen through the field.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property Cliente() As Integer
        Set(ByVal Value As Integer)
            pCliente = Value
        End Set
    End Property

    Public WriteOnly Property ListaDePrecios() As Integer
        Set(ByVal Value As Integer)
            pListaDePrecios = Value
        End Set
    End Property

    ''' <summary>
    ''' Prices and amounts are Decimal, so they are stored exactly as given, without binary
    ''' floating-point rounding.
    ''' </summary>
    Public WriteOnly Property Precio() As Decimal
        Set(ByVal Value As Decimal)
            pPrecio = Value
        End Set
    End Property

    Public WriteOnly Property PrecioMN() As Decimal
        Set(ByVal Value As Decimal)
            pPrecioMN = Value
        End Set
    End Property

    Public WriteOnly Property ImporteVenta() As Decimal
        Set(ByVal Value As Decimal)
            pImporteVenta = Value
        End Set
    End Property

    Public WriteOnly Property ImporteVentaMN() As Decimal
        Set(ByVal Value As Decimal)
            pImporteVentaMN = Value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' The invoice version is kept as a free-form String. No format is checked when it is set.
    ''' </summary>
    Public WriteOnly Property VersionFactura() As String
        Set(ByVal Value As String)
            pVersionFactura = Value
        End Set
    End Property

End Class
