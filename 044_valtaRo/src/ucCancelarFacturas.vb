Imports clsAVI7N.comunAVI7N
Imports clsAVI7N
Imports clsProcGenerales
Imports clsFactura

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCancelarFacturas
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvCliente As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvReceptorRFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVentaMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdFacturaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSerieFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNumeroFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCancelada As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvCancelarFactura As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvReimprimirFactura As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvVerPagos As System.Windows.Forms.DataGridViewButtonColumn
    ''' <summary>
    ''' These 20 column fields follow the gp_ indices in order, from gdpIdVentaE at 0 to
    ''' gdpReimprimirFactura at 19, and must keep that order for index-based cell access to stay
    ''' correct.
    ''' </summary>
    Friend WithEvents gdpIdVentaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpIdAbonoE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpOrigen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpFechaDeCobro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpTotalACobrar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpTotalACobrarMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpMontoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpFechaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpPagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpPagadoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpCambioMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpIdFacturaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpSFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpNFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpVersionCFDI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpCancelarFactura As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents gdpReimprimirFactura As System.Windows.Forms.DataGridViewButtonColumn

#Region "VARIABLES LOCALES Y DE FORMULARIO"
    ''' <summary>
    ''' These string and DataSet fields start as Nothing rather than empty, so code that reads them
    ''' before they are assigned must handle Nothing.
    ''' </summary>
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = 0
    Private pRFCEmisor As String = Nothing
    Private pCliente As Integer = 0
    Private pRFCReceptor As String = Nothing
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' dsCajas is created when the control is constructed, so it is never Nothing, even before any
    ''' tables are added to it.
    ''' </summary>
    Private dsCajas As New DataSet()
    ''' <summary>
    ''' This flag starts True, so demonstration behaviour stays on until code sets it to False.
    ''' </summary>
    Private pVersionDeDemostracion As Boolean = True
    ''' <summary>
    ''' The default of "T" holds until code assigns a different value.
    ''' </summary>
    Private pImprimirHojaOTicket As String = "T"
    Private pCancelandoAbono As Boolean = False
    Private ClicEnAceptar As Boolean = False
    Private PermitirSeleccionarAlmacen As Boolean = False
    ''' <summary>
    ''' pCargando starts True, unlike the other flags, so handlers that check it can tell that they
    ''' are running during setup.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pPrefijo As String = ""
    Private pRutaDeReportes As String = ""
    ''' <summary>
    ''' pRFCAlmacen and pCERAlmacen have no As clause, so Visual Basic types these fields as Object,
    ''' and they compile only with Option Strict Off.
    ''' </summary>
    Private pRFCAlmacen = Nothing
    Private pCERAlmacen = Nothing
    ''' <summary>
    ''' These fields hold a selection as a string, a decimal and a flag, with neutral defaults of
    ''' False, an empty string and zero.
    ''' </summary>
    Private pTicket5880 As Boolean = False
    Private pMonSel As String = ""
    Private pTdCSel As Decimal = 0.0

    ''' <summary>
    ''' These two row and column pairs both start at zero, the first cell. The P pair and the V pair
    ''' are kept apart so that a position stored for one grid does not overwrite the other.
    ''' </summary>
    Private RenglonP As Integer = 0
    Private ColumnaP As Integer = 0
    Private RenglonV As Integer = 0
    Private ColumnaV As Integer = 0

    ''' <summary>
    ''' The colon puts several independent field declarations on one line. Each field still has its
    ''' own type and initial value.
    ''' </summary>
    Private pMON As String = "" : Private pDES As String = "" : Private pDEC As Decimal = 0.0
    Private pPVAR As Decimal = 0.0
    ''' <summary>
    ''' pIVIG and pFVIG have no As clause and so are Object fields, while pVDC on the same line is
    ''' Decimal.
    ''' </summary>
    Private pIVIG = Nothing : Private pFVIG = Nothing : Private pVDC As Decimal = 0.0
    Private pVDV As Decimal = 0.0 : Private pVPM As Decimal = 0.0

    ''' <summary>
    ''' Page numbering starts at 1, not 0, and lTamañoDePagina fixes 50 rows as the page size used
    ''' with lPagina.
    ''' </summary>
    Private lPagina As Integer = 1
    Private lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Each control instance creates these helper objects once, when its fields are initialized,
    ''' and then reuses them for its whole lifetime.
    ''' </summary>
    Private oMantOpCaja As New clsAVI7N.clsMantOpCaja
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantClientes As New clsAVI7N.clsMantClientes
#End Region

#Region "IDENTIFICADORES DE COLUMNAS dgvVentas"
    ''' <summary>
    ''' These are the cell indices for dgvVentas. Two constants share each line, and their values
    ''' run from 0 to 25 in the order of the declared columns.
    ''' </summary>
    Private Const gv_IdVentaE As Integer = 0 : Private Const gv_Almacen As Integer = 1
    Private Const gv_Caja As Integer = 2 : Private Const gv_Operacion As Integer = 3
    Private Const gv_Credito As Integer = 4 : Private Const gv_CreditoCliente As Integer = 5
    Private Const gv_FechaDeVenta As Integer = 6 : Private Const gv_HoraDeVenta As Integer = 7
    Private Const gv_Moneda As Integer = 8 : Private Const gv_TipoCambio As Integer = 9
    Private Const gv_MDP As Integer = 10 : Private Const gv_FDP As Integer = 11
    Private Const gv_Cliente As Integer = 12 : Private Const gv_Nombre As Integer = 13
    Private Const gv_RFC As Integer = 14 : Private Const gv_ImporteVenta As Integer = 15
    Private Const gv_ImporteVentaMN As Integer = 16 : Private Const gv_IdFacturaE As Integer = 17
    Private Const gv_SerieFactura As Integer = 18 : Private Const gv_NumeroFactura As Integer = 19
    Private Const gv_Version As Integer = 20 : Private Const gv_UUID As Integer = 21
    Private Const gv_Cancelada As Integer = 22 : Private Const gv_CancelarFactura As Integer = 23
    Private Const gv_ReimprimirFactura As Integer = 24 : Private Const gv_VerAbonos As Integer = 25
    ''' <summary>
    ''' gv_Columnas is one more than the highest index, 25, so it is the number of columns, 26, and
    ''' not a valid index.
    ''' </summary>
    Private Const gv_Columnas As Integer = 26
#End Region

#Region "IDENTIFICADORES DE LAS COLUMNAS DE dgvPagos"
    ''' <summary>
    ''' These are the cell indices for dgvPagos, running from 0 to 19 in the order of the gdp column
    ''' fields.
    ''' </summary>
    Private Const gp_IdVentaE As Integer = 0 : Private Const gp_IdAbonoE As Integer = 1
    Private Const gp_Origen As Integer = 2 : Private Const gp_FechaDeCobro As Integer = 3
    Private Const gp_TotalACobrar As Integer = 4 : Private Const gp_TotalACobrarMN As Integer = 5
    Private Const gp_Monto As Integer = 6 : Private Const gp_MontoMN As Integer = 7
    Private Const gp_FechaPago As Integer = 8 : Private Const gp_Pagado As Integer = 9
    Private Const gp_PagadoMN As Integer = 10 : Private Const gp_Cambio As Integer = 11
    Private Const gp_CambioMN As Integer = 12 : Private Const gp_IdFacturaE As Integer = 13
    Private Const gp_SFactura As Integer = 14 : Private Const gp_NFactura As Integer = 15
    Private Const gp_Version As Integer = 16 : Private Const gp_UUID As Integer = 17
    Private Const gp_CancelarFactura As Integer = 18 : Private Const gp_ReimprimirFactura As Integer = 19
    ''' <summary>
    ''' gp_Columnas is the column count, 20, which is one past the highest index,
    ''' gp_ReimprimirFactura at 19.
    ''' </summary>
    Private Const gp_Columnas As Integer = 20
#End Region

#Region "IDENTIFICADORES DE COLUMNAS EN pRsFactura"
    ''' <summary>
    ''' These are the field positions, 0 through 7, in the invoice record that the region title
    ''' calls pRsFactura. They are separate from the grid indices, so gr_UUID at 2 does not match
    ''' gv_UUID at 21 or gp_UUID at 17.
    ''' </summary>
    Private Const gr_IdFacturaE As Integer = 0 : Private Const gr_IdAbonoE As Integer = 1
    Private Const gr_UUID As Integer = 2 : Private Const gr_Total As Integer = 3
    Private Const gr_Serie As Integer = 4 : Private Const gr_Folio As Integer = 5
    Private Const gr_ClaveCancelacion As Integer = 6 : Private Const gr_FolioSustitucion As Integer = 7
    Private Const gr_Elementos As Integer = 7
#End Region

    ''' <summary>
    ''' InitializeComponent has to run before anything else touches the WithEvents fields, because
    ''' until then every control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class releases its window handle and other resources
        ' even if disposing the components throws an exception.
        Try
            ' The components are disposed only on an explicit Dispose call. When disposing is
            ' False, other managed objects may already be finalized and must not be touched.
            ' components stays Nothing when the designer added no components that need disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose runs last, after the components owned by this control have been
            ' released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
