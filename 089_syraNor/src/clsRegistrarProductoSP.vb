''' <summary>
''' Hands one order line to 089's frmGrabaEnSP, which writes it in the background; setting
''' ProcesarPedido to True, after the other values, starts the save. Written from 089's caller
''' (mdlProcesosGlobales) in the shape of 056's clsRegistrarProductoSP, whose frmGrabaEnSP saves
''' sales and quotations instead.
''' </summary>
Public Class clsRegistrarProductoSP
    ''' <summary>
    ''' A single frmGrabaEnSP is created with this object, and every setter writes straight into it.
    ''' There are no getters, so values cannot be read back through this class.
    ''' </summary>
    Private frmGESP As New frmGrabaEnSP

    ''' <summary>
    ''' The setters may run in any order among themselves, but all must run before ProcesarPedido is
    ''' set to True, because the save uses whatever the form holds at that moment.
    ''' </summary>
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            frmGESP.BaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            frmGESP.Servidor = value
        End Set
    End Property
    Public WriteOnly Property IdEncabezado() As Integer
        Set(ByVal value As Integer)
            frmGESP.IdEncabezado = value
        End Set
    End Property
    Public WriteOnly Property IdDetalle() As Integer
        Set(ByVal value As Integer)
            frmGESP.IdDetalle = value
        End Set
    End Property
    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal value As Integer)
            frmGESP.Proveedor = value
        End Set
    End Property
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            frmGESP.Cliente = value
        End Set
    End Property
    Public WriteOnly Property Vendedor() As Integer
        Set(ByVal value As Integer)
            frmGESP.Vendedor = value
        End Set
    End Property
    ''' <summary>
    ''' The Object-typed values are handed over exactly as the caller gives them, with no check or
    ''' conversion here.
    ''' </summary>
    Public WriteOnly Property ClaveProdServ() As Object
        Set(ByVal value As Object)
            frmGESP.ClaveProdServ = value
        End Set
    End Property
    Public WriteOnly Property Producto() As Object
        Set(ByVal value As Object)
            frmGESP.Producto = value
        End Set
    End Property
    Public WriteOnly Property Descripcion() As String
        Set(ByVal value As String)
            frmGESP.Descripcion = value
        End Set
    End Property
    Public WriteOnly Property Cantidad() As Decimal
        Set(ByVal value As Decimal)
            frmGESP.Cantidad = value
        End Set
    End Property
    Public WriteOnly Property ClaveUnidad() As Object
        Set(ByVal value As Object)
            frmGESP.ClaveUnidad = value
        End Set
    End Property
    Public WriteOnly Property Moneda() As String
        Set(ByVal value As String)
            frmGESP.Moneda = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            frmGESP.TipoCambio = value
        End Set
    End Property
    Public WriteOnly Property PrecioPorUnidad() As Decimal
        Set(ByVal value As Decimal)
            frmGESP.PrecioPorUnidad = value
        End Set
    End Property
    ''' <summary>
    ''' The local-currency amounts are set separately from the foreign ones. Nothing here derives
    ''' them from TipoCambio, so the caller must supply both of each pair.
    ''' </summary>
    Public WriteOnly Property PrecioPorUnidadMN() As Decimal
        Set(ByVal value As Decimal)
            frmGESP.PrecioPorUnidadMN = value
        End Set
    End Property
    Public WriteOnly Property ImportePedido() As Decimal
        Set(ByVal value As Decimal)
            frmGESP.ImportePedido = value
        End Set
    End Property
    Public WriteOnly Property ImportePedidoMN() As Decimal
        Set(ByVal value As Decimal)
            frmGESP.ImportePedidoMN = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE() As Object
        Set(ByVal value As Object)
            frmGESP.IdVentaE = value
        End Set
    End Property
    Public WriteOnly Property IdVentaD() As Object
        Set(ByVal value As Object)
            frmGESP.IdVentaD = value
        End Set
    End Property
    Public WriteOnly Property ProcesarPedido() As Boolean
        Set(ByVal value As Boolean)
            ' False is ignored. Each True calls IniciarProcesoPedido on the same form with the
            ' values it then holds, so setting True twice starts the save twice.
            If value = True Then frmGESP.IniciarProcesoPedido()
        End Set
    End Property
End Class
