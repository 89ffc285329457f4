' Stores the values a host hands to this control and decides whether the Accept button's work
' runs. Nearly every property is write-only and copies its value into a private field of the same
' name, where the rest of the class can read it. DGyCP instead reads and writes one DataSet kept
' in mdlDefinicionesGlobales. On Accept, operation processes 2 and 3 are first checked by
' ValidaCompra, and btnAceptarClick runs only if the flag is still True afterwards.
Partial Public Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

#Region "DECLARACION VARIABLES TRANSFERIDAS"
    ''' <summary>
    ''' The DataSet lives in the module, not in this instance, so a value set through any instance
    ''' is the one every reader of mdlDefinicionesGlobales.pDGyCP sees.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return mdlDefinicionesGlobales.pDGyCP
        End Get
        Set(ByVal pDGyCP As DataSet)
            mdlDefinicionesGlobales.pDGyCP = pDGyCP
        End Set
    End Property
    ''' <summary>
    ''' Write-only, so the host can push values in but can never read them back through this
    ''' property.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal pServidor As String)
            Me.pServidor = pServidor
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal pBaseDeDatos As String)
            Me.pBaseDeDatos = pBaseDeDatos
        End Set
    End Property
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal pMN As String)
            Me.pMN = pMN
        End Set
    End Property
    Public WriteOnly Property MonedaNacionalNombre() As String
        Set(ByVal pMNN As String)
            Me.pMNN = pMNN
        End Set
    End Property
    Public WriteOnly Property AlmacenCompra() As Integer
        Set(ByVal pALMCompra As Integer)
            Me.pALMCompra = pALMCompra
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal pALMNombre As String)
            Me.pALMNombre = pALMNombre
        End Set
    End Property
    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal pPRV As Integer)
            Me.pPRV = pPRV
        End Set
    End Property
    Public WriteOnly Property ProveedorNombre() As String
        Set(ByVal pPRVNombre As String)
            Me.pPRVNombre = pPRVNombre
        End Set
    End Property
    ''' <summary>
    ''' With no As clause the property and its parameter are Object, so any value is stored
    ''' unconverted and typing is left to whatever code later reads pTDD.
    ''' </summary>
    Public WriteOnly Property TipoDocumento()
        Set(ByVal pTDD)
            Me.pTDD = pTDD
        End Set
    End Property
    Public WriteOnly Property TipoDocumentoDescripcion()
        Set(ByVal pTDDDescripcion)
            Me.pTDDDescripcion = pTDDDescripcion
        End Set
    End Property
    Public WriteOnly Property NotaORemision()
        Set(ByVal pNOR)
            Me.pNOR = pNOR
        End Set
    End Property
    Public WriteOnly Property Serie()
        Set(ByVal pSerie)
            Me.pSerie = pSerie
        End Set
    End Property
    Public WriteOnly Property Folio()
        Set(ByVal pFolio)
            Me.pFolio = pFolio
        End Set
    End Property
    Public WriteOnly Property FechaPedido()
        Set(ByVal pFPedido)
            Me.pFPedido = pFPedido
        End Set
    End Property
    Public WriteOnly Property FechaSurtido()
        Set(ByVal pFSurtido)
            Me.pFSurtido = pFSurtido
        End Set
    End Property
    Public WriteOnly Property Cantidad() As Decimal
        Set(ByVal pCantidad As Decimal)
            Me.pCantidad = pCantidad
        End Set
    End Property
    Public WriteOnly Property Producto()
        Set(ByVal pPRO)
            Me.pPRO = pPRO
        End Set
    End Property
    Public WriteOnly Property ProductoDescripcion()
        Set(ByVal pPRODescripcion)
            Me.pPRODescripcion = pPRODescripcion
        End Set
    End Property
    Public WriteOnly Property CostoMN() As Decimal
        Set(ByVal pCostoMN As Decimal)
            Me.pCostoMN = pCostoMN
        End Set
    End Property
    ''' <summary>
    ''' Only the values 2 and 3 turn on the ValidaCompra step in btnAceptar_Click, and any other
    ''' value skips it.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal pProcesoDeOperacion As Integer)
            Me.pProcesoDeOperacion = pProcesoDeOperacion
        End Set
    End Property
    Public WriteOnly Property IdCompraE() As Integer
        Set(ByVal pIdCompraE As Integer)
            Me.pIdCompraE = pIdCompraE
        End Set
    End Property
    Public WriteOnly Property IdCompraD() As Integer
        Set(ByVal pIdCompraD As Integer)
            Me.pIdCompraD = pIdCompraD
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal pNombreDeUsuario As String)
            Me.pNombreDeUsuario = pNombreDeUsuario
        End Set
    End Property
#End Region

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The flag starts True, so when no validation runs the action proceeds by default.
        Dim pEjecutar As Boolean = True

        ' Or evaluates both comparisons, which does no harm on plain integers. For example, a
        ' process of 3 calls ValidaCompra, while a process of 1 goes straight to the check below
        ' with pEjecutar still True.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then ValidaCompra(pEjecutar)

        ' btnAceptarClick runs only if pEjecutar is still True at this point.
        If pEjecutar Then btnAceptarClick()
    End Sub

End Class
