Imports clsAVI7N.clsFuncionesAVI7N
Imports clsProcGenerales.clsProcGenerales
Imports clsBuscarNDC.BuscarNDC
Imports clsImprimirNotaDeCredito
Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer's child controls, so it has to run
    ''' before any of those controls are read or wired up.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class run its own Dispose even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call; when disposing is
            ' False the method goes straight to the base call.
            If disposing Then
                ' The container stays Nothing when the designer added no non-visual components, so
                ' it is checked before use.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#End Region

#Region "Declaracion de Variables"
    'Variables Publicas en VB.NET colocadas en Private
    Private pNDCVigentes As New DataSet
    Private dsMonedaD As New DataSet
    Private CambiandoFechaInternamente As Boolean = False
    ''' <summary>
    ''' CDate(Nothing) gives the default Date value, Date.MinValue, which is the starting value of
    ''' every date field declared this way in this class.
    ''' </summary>
    Private FechaAnterior As Date = CDate(Nothing)

    'Variables Propias
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pAlmacen As Integer = 0
    Private pCaja As Integer = 0
    Private pTipoDeDocumento As String = ""
    Private pFechaDeOperacion As Date = CDate(Nothing)
    Private pDGyCP As New DataSet
    Private pMonedaNacional As String = ""
    Private pMonedaVenta As String = ""
    ''' <summary>
    ''' Both exchange-rate fields start at 1 rather than 0, a neutral factor that leaves an amount
    ''' unchanged when multiplied or divided by it before a real rate is assigned.
    ''' </summary>
    Private pTipoCambio As Decimal = 1
    Private pTdCSel As Decimal = 1
    Private pCliente As Integer = 0
    Private pIdVentaE As Integer = 0
    Private pIdPagoE As Integer = 0
    Private pNombreDeUsuario As String = ""
    Private pProgramaOrigen = ""

    'Variables de Abonos Por Pagar
    Private pAbonosAPagar As New DataTable
    Private pTotalAPagar As Decimal = 0
    Private pTotalAPagarMN As Decimal = 0

    'Variables de Moneda Actual
    Private pMON As String = ""
    Private pDES As String = ""
    Private pDEC As Decimal = 0
    Private pPVAR As Decimal = 0
    Private pVDC As Decimal = 0
    Private pVDV As Decimal = 0
    Private pVPM As Decimal = 0

    'Variables de Pagos
    Private pPriVezGFValor As Boolean = True
    Private pFechaDePago As Date = CDate(Nothing)
    Private pHoraDePago As Date = CDate(Nothing)
    Private pImporteMN As Decimal = 0
    Private pImporteEnVales As Decimal = 0
    Private pSumaMEMN As Decimal = 0
    Private pSumaMEME As Decimal = 0
    Private pSumaDeNDCMN As Decimal = 0
    Private pSumaDeNDCME As Decimal = 0
    Private pSumaDeDocumentosMN As Decimal = 0
    Private pSumaDeDocumentosME As Decimal = 0
    Private pPagoInicial As Decimal = 0
    Private pPagoInicialMN As Decimal = 0
    Private pNumeroDePagos As Integer = 0
    Private pSaldoACredito As Decimal = 0
    Private pSaldoACreditoMN As Decimal = 0
    Private pPeriodoDeTiempo As Integer = 0
    Private pAPartirDe = ""
    Private pObservaciones As String = ""

    'Variables del Nuevo Layout de Pagos del SAT
    Private pTotalDelPago As Decimal = 0
    Private pCambio As Decimal = 0
    ''' <summary>
    ''' The finishing code starts as CANCELADO and keeps that value unless other code in the class
    ''' replaces it.
    ''' </summary>
    Private pCodigoDeFin As String = "CANCELADO"

    Private dsNDC As New DataSet
    Private GenerarNDC As Boolean = False
    Private IntroduciendoNDC As Boolean = False
    Private ClickEnRegistrar As Boolean = False
    ''' <summary>
    ''' Unlike the other flags, Cargando starts True, so the control begins in its loading state.
    ''' </summary>
    Private Cargando As Boolean = True
    Private Bancarizado As Integer = 0
    ''' <summary>
    ''' PatronCO and PatronCB start as Nothing; VB's = operator treats a Nothing string as equal to
    ''' an empty one, but calling a String method on it throws.
    ''' </summary>
    Private PatronCO As String = Nothing, PatronCB As String = Nothing, SPEI As Boolean = False
    Private EquivalenciaEnDias As Integer = 0

    'Variables del Complemento de Pago
    Private FechaOperacion = Nothing, HoraOperacion = Nothing, ClaveSPEI = Nothing
    ''' <summary>
    ''' Every field in this group is an untyped Object set to Nothing, so a value never assigned
    ''' stays distinguishable from a zero amount or blank text.
    ''' </summary>
    Private CertPago = Nothing
    Private EBanco = Nothing, ENombre = Nothing, ETipoCuenta = Nothing, ECuenta = Nothing, ERFC = Nothing
    Private RBanco = Nothing, RNombre = Nothing, RTipoCuenta = Nothing, RCuenta = Nothing, RRFC = Nothing
    Private RConcepto = Nothing, RIVA = Nothing, RMontoPago = Nothing
#End Region

End Class
