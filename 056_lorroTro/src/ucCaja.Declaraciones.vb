Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports clsGARLERA7N.clsConsultaSQL
Imports clsProcGenerales.clsProcGenerales
Imports <xmlns:some_ns = "http://www.sat.gob.mx/cfd/4">
Imports <xmlns:iedu = 'http://www.sat.gob.mx/iedu'>
Imports <xmlns:cc = 'http://www.sat.gob.mx/ComercioExterior11'>

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Parameterless delegate for the TamañoMediano event, so its handlers receive neither a sender
    ''' nor event arguments.
    ''' </summary>
    Public Delegate Sub TamañoMedianoEventHandler()
    Public Delegate Sub tbTotalChangeEventHandler()

    Private pIdVentaE As Integer = 0
    Private pEtiquetaXP As Boolean = False
    Private pTecladoEnPantalla As Boolean = False
    Dim EnviarMensajeRF As Integer = 0
    Dim dsInformacion As New DataSet
    Dim ClienteCargado As Boolean = False
    Dim VendedorCargado As Boolean = False
    Dim TipoDeRelacionCFDI As String = ""
    Dim usoCFDIxCliente As String = ""
    Dim FacturarModoPrueba As Integer = 0
    Dim Addenda As String = ""
    Dim PMActivo As Boolean = False
    Dim PMDescripcion As String = ""
    Dim PMRenglon As Integer = 0
    Dim ListaOriginal As New List(Of Integer)
    Dim ListaUtilizada As New List(Of Integer)

    ''' <summary>
    ''' The sale currency starts as the peso code "MXN" with pTdCSel at 1. The field is typed
    ''' Object, so any value can be stored in it without conversion.
    ''' </summary>
    Dim pMonedaVenta As Object = "MXN"
    Dim pTdCSel As Decimal = 1
    ''' <summary>
    ''' These c fields hold the item line being captured. Each amount has an MN twin for the
    ''' local-currency value. The 0.0 literals are Double and are converted implicitly to Decimal
    ''' zero.
    ''' </summary>
    Dim cNumeroDeRenglon As Integer = 0
    Dim cNumeroDeRegistro As Integer = 0
    Dim cIdDetalle As Integer = 0
    Dim cProducto As String = ""
    Dim cClaveProdServ As String = ""
    Dim cDescripcion As String = ""
    Dim cCantidad As Decimal = 0.0
    Dim cUnidad As String = ""
    Dim cClaveUnidad As String = ""
    Dim cPrecioPorUnidad As Decimal = 0.0
    Dim cPrecioPorUnidadMN As Decimal = 0.0
    Dim cPorcentajeDescuento As Decimal = 0.0
    Dim cDescuento As Decimal = 0.0
    Dim cDescuentoMN As Decimal = 0.0
    Dim cPrecioFinal As Decimal = 0.0
    Dim cPrecioFinalMN As Decimal = 0.0
    Dim cImpRetenidos As Decimal = 0.0
    Dim cImpRetenidosMN As Decimal = 0.0
    Dim cImpTrasladados As Decimal = 0.0
    Dim cImpTrasladadosMN As Decimal = 0.0
    Dim cPrecioGlobal As Decimal = 0.0
    Dim cPrecioGlobalMN As Decimal = 0.0
    Dim cImpRetGlobal As Decimal = 0.0
    Dim cImpRetGlobalMN As Decimal = 0.0
    Dim cImpTraGlobal As Decimal = 0.0
    Dim cImpTraGlobalMN As Decimal = 0.0
    ''' <summary>
    ''' Upper bounds 500, 5 and -1 give dimensions of 501, 6 and 0 elements, so each of these four
    ''' arrays starts with 501 × 6 × 0 = 0 elements. Only the last dimension can later grow with
    ''' ReDim Preserve while keeping the existing contents.
    ''' </summary>
    Dim cDetImpRet(500, 5, -1) As Object
    Dim cDetImpRetMN(500, 5, -1) As Object
    Dim cDetImpTra(500, 5, -1) As Object
    Dim cDetImpTraMN(500, 5, -1) As Object

    Dim cNumeroDeSerie As String = ""
    Dim cValorSignificativo As Integer = 0
    Dim cListaDePrecios As Integer = 0
    Dim cValorEnPuntos As Decimal = 0.0
    Dim cIdCompraE As Object = Nothing
    Dim cIdCompraD As Object = Nothing
    ''' <summary>
    ''' cPermitirFracciones (Decimal) and cPermiteFracciones (Boolean) are separate fields, so
    ''' setting one never changes the other.
    ''' </summary>
    Dim cPermitirFracciones As Decimal = 0
    Dim cMoneda As String = ""
    Dim cTipoCambio As Decimal = 0.0
    Dim cPorcentajeDeDescuento As Decimal = 0.0
    Dim cPermiteFracciones As Boolean = False
    Dim cPermiteCambiarCantidad As Boolean = False
    Dim cPermiteCambiarImporte As Boolean = False
    Dim cPermiteCambiarDescripcion As Boolean = False
    Dim cProductoSobrePedido As Boolean = False
    Dim cKitArmado As Integer = 0
    Dim cRequiereSP As Integer = 0
    Dim cCantidadSP As Integer = 0

    ' para datos del cliente
    Dim pRFCACT As Object = Nothing
    ''' <summary>
    ''' Customer fields typed Object and initialised to Nothing, so they can also hold DBNull or any
    ''' other value read for them.
    ''' </summary>
    Dim pNombreACT As Object = Nothing
    Dim pRegimenACT As Object = Nothing
    Dim pDomicilioACT As Object = Nothing

    ' para el monto inicial y de pagos
    Dim pPagoInicial As Decimal = 0.0
    Dim pPagoInicialMN As Decimal = 0.0
    Dim pNumeroDePagos As Integer = 0
    Dim pCambio As Decimal = 0.0
    Dim pCodigoDeFin As String = ""

    ' para saber el programa que lo llamo
    Dim Programa As String = "O"
    Dim ModoDeOperacion As Integer = 0

    Dim LimiteDeCredito As Decimal = 0.0
    Dim Disponible As Decimal = 0.0
    Dim ModificacionAutorizada As Boolean = False
    Dim ElementoCombo As Integer = 0
    Dim ImprimirTicket As Integer = 0
    Dim NotaMatriz As Integer = 0
    Dim ImpresionPPLB As Boolean = False
    Dim MostrarCodigoDeProducto As Boolean = False
    ''' <summary>
    ''' Demonstration values kept in ordinary mutable fields. INFDemostracion and
    ''' pVersionDeDemostracion both start as True.
    ''' </summary>
    Dim RFCDemostracion As String = "GOYA780416GM0"
    Dim CERDemostracion As String = "30001000000100000801"
    Dim INFDemostracion As Boolean = True
    Dim PersonaFoM As String = ""
    Dim RFCCliente As Object = ""
    Dim ClaveRegimenFiscal As Object = 0
    Dim RegimenFiscal As String = ""
    Dim RegistraDirecto As Boolean = False

    ' Para saber quien mando llamar este formulario 
    Dim uv_Almacen As Integer = 0
    Dim uv_Caja As Integer = 0
    Dim uv_IdVentaE As Integer = 0

    ' Variables Globales
    Dim pAlmacen As Integer = 0
    Dim pCaja As Integer = 0
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pMonedaNacional As String = ""
    Dim pNombreDeUsuario As String = ""
    Dim pManejaSistemaDePuntos As Boolean = False
    Dim pVersionDeDemostracion As Boolean = True
    Dim pUsuario As String = ""
    Dim pPassword As String = ""
    Dim pWSLocal As Boolean = False
    Dim pPrefijo As String = ""
    Dim pRutaDeReportes As String = ""
    Dim pVigenciaDeCotizacionesEnDias As Integer = 0
    Dim pClienteGenerico As Integer = 0

    ' Para los puertos
    Dim pITT48 As Boolean = False
    Dim pITT58 As Boolean = False
    Dim pITT80 As Boolean = False
    Dim pITTMAC As Object = Nothing
    Dim pIEIMT As Boolean = False
    Dim pIMT48 As Boolean = False
    Dim pIMT58 As Boolean = False
    Dim pIMT80 As Boolean = False
    Dim pIMTMAC As Object = Nothing
    Dim pIDMAC As Object = Nothing

    ' Para la báscula 
    Dim pUsarBascula As Boolean = False
    Dim pPuerto As Object = Nothing
    Dim pVendorId As Integer = 0
    Dim pProductId As Integer = 0
    Dim pBaudRate As Integer = 0
    Dim pDatos As Object = Nothing
    Dim pStopBits As Integer = 0
    Dim pParidad As Object = Nothing
    Dim pHandshake As Object = Nothing

    ''' <summary>
    ''' Both objects are created together with the control. Declaring them WithEvents lets Handles
    ''' clauses attach to their events, and the port stays closed until Open is called.
    ''' </summary>
    Private WithEvents serialPort As New IO.Ports.SerialPort
    Private WithEvents timer As New Timer

    ''' <summary>
    ''' InitializeComponent must run first because it creates tbProcesoDeCaptura. Writing to the
    ''' text box earlier would raise a NullReferenceException.
    ''' </summary>
    Public Sub New()
        ' llamada necesaria al diseñador
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        tbProcesoDeCaptura.Text = 0

    End Sub

    ''' <summary>
    ''' The handler has an empty body, so the Load event of UcTeclaEnter1 triggers no action here.
    ''' </summary>
    Private Sub UcTeclaEnter1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UcTeclaEnter1.Load

    End Sub

End Class
