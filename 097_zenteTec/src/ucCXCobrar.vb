' Holds the declared state of a Windows Forms user control built around three DataGridView tables,
' each with its own prefix (CXC, CP, CSP), plus a totals group of text boxes. Each table has a set
' of column-index constants, text boxes for total to collect, total collected and balance, and a
' tracked row and column pair, so code for one table can reach its cells by constant index rather
' than by column name. The plain fields hold shared scalar and DataSet values, and none are
' initialized here, so they start at Nothing or zero.
Imports clsBuscar.garleraBuscar
Imports clsGARLERA7N.clsGARLERA7N
Imports clsProcGenerales.clsProcGenerales
Imports clsFactura.clsFactura
Imports clsImprimirComprobantePago.clsImprimirComprobantePago
Imports clsImprimirNota.clsImprimirNota
Imports clsCapturaDePago.Captura
Imports clsLevantaPDFXML

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucCXCobrar
    Inherits System.Windows.Forms.UserControl

    'Required by the Component Designer.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses; assigning a
    ''' new object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents gbTotales As GroupBox
    ''' <summary>
    ''' Text boxes come in trios per table prefix: total to collect, total collected and balance,
    ''' matching the TotalACobrar, TotalCobrado and Saldo grid columns.
    ''' </summary>
    Friend WithEvents tbCXCTotalACobrar As TextBox
    Friend WithEvents txtCPTotalACobrar As TextBox
    Friend WithEvents tbTotalACobrar As TextBox
    Friend WithEvents lblTotalACobrar As Label
    Friend WithEvents txtCSPSaldo As TextBox
    Friend WithEvents txtCSPTotalCobrado As TextBox
    Friend WithEvents txtCPSaldo As TextBox
    Friend WithEvents txtCPTotalCobrado As TextBox
    Friend WithEvents tbCXCSaldo As TextBox
    Friend WithEvents tbCXCTotalCobrado As TextBox
    Friend WithEvents tbSaldo As TextBox
    Friend WithEvents lblSaldo As Label
    Friend WithEvents tbTotalCobrado As TextBox
    Friend WithEvents lblTotalCobrado As Label
    Friend WithEvents txtCSPTotalACobrar As TextBox
    Friend WithEvents dgvCreditosPorCobrar As DataGridView
    Friend WithEvents dgvCreditosPagados As DataGridView
    ''' <summary>
    ''' The CP grid mixes a checkbox column with two button columns (CPSustituir, CPCancelar);
    ''' clicks on button cells are raised as CellContentClick on the grid, not as events of the
    ''' column.
    ''' </summary>
    Friend WithEvents CPCancelada As DataGridViewCheckBoxColumn
    Friend WithEvents CPClaveDeCancelacion As DataGridViewTextBoxColumn
    Friend WithEvents CPMotivoDeCancelacion As DataGridViewTextBoxColumn
    Friend WithEvents CPTipoDeCancelacion As DataGridViewTextBoxColumn
    Friend WithEvents CPCredito As DataGridViewTextBoxColumn
    Friend WithEvents CPCCliente As DataGridViewTextBoxColumn
    Friend WithEvents CPCliente As DataGridViewTextBoxColumn
    Friend WithEvents CPNombre As DataGridViewTextBoxColumn
    Friend WithEvents CPOrdenDeCompra As DataGridViewTextBoxColumn
    Friend WithEvents CPAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents CPCaja As DataGridViewTextBoxColumn
    Friend WithEvents CPOperacion As DataGridViewTextBoxColumn
    Friend WithEvents CPSerie As DataGridViewTextBoxColumn
    Friend WithEvents CPFolio As DataGridViewTextBoxColumn
    Friend WithEvents CPNumeroDeAbonos As DataGridViewTextBoxColumn
    Friend WithEvents CPEquivalencia As DataGridViewTextBoxColumn
    Friend WithEvents CPPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents CPAPartirDe As DataGridViewTextBoxColumn
    Friend WithEvents CPTotalACobrar As DataGridViewTextBoxColumn
    Friend WithEvents CPTotalCobrado As DataGridViewTextBoxColumn
    Friend WithEvents CPSaldo As DataGridViewTextBoxColumn
    Friend WithEvents CPVersion As DataGridViewTextBoxColumn
    Friend WithEvents CPRFCEmisor As DataGridViewTextBoxColumn
    Friend WithEvents CPRFCReceptor As DataGridViewTextBoxColumn
    Friend WithEvents CPUUID As DataGridViewTextBoxColumn
    Friend WithEvents CPSustituir As DataGridViewButtonColumn
    Friend WithEvents CPCancelar As DataGridViewButtonColumn
    Friend WithEvents dgvCreditosSobrePagados As DataGridView
    Friend WithEvents CSPCredito As DataGridViewTextBoxColumn
    Friend WithEvents CSPCCliente As DataGridViewTextBoxColumn
    Friend WithEvents CSPCliente As DataGridViewTextBoxColumn
    Friend WithEvents CSPNombre As DataGridViewTextBoxColumn
    Friend WithEvents CSPOrdenDeCompra As DataGridViewTextBoxColumn
    Friend WithEvents CSPAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents CSPCaja As DataGridViewTextBoxColumn
    Friend WithEvents CSPOperacion As DataGridViewTextBoxColumn
    Friend WithEvents CSPNumeroDeAbonos As DataGridViewTextBoxColumn
    Friend WithEvents CSPSerie As DataGridViewTextBoxColumn
    Friend WithEvents CSPFolio As DataGridViewTextBoxColumn
    Friend WithEvents CSPEquivalencia As DataGridViewTextBoxColumn
    Friend WithEvents CSPPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents CSPAPartirDe As DataGridViewTextBoxColumn
    Friend WithEvents CSPTotalACobrar As DataGridViewTextBoxColumn
    Friend WithEvents CSPTotalCobrado As DataGridViewTextBoxColumn
    Friend WithEvents CSPSaldo As DataGridViewTextBoxColumn
    Friend WithEvents CSPVersion As DataGridViewTextBoxColumn
    Friend WithEvents CSPNotaDeCredito As DataGridViewButtonColumn
    ''' <summary>
    ''' These three boxes repeat totals with an MN suffix, mirroring the MN constants that sit right
    ''' after each amount index in the cxc_ set.
    ''' </summary>
    Friend WithEvents tbCXCSaldoMN As TextBox
    Friend WithEvents tbCXCTotalCobradoMN As TextBox
    Friend WithEvents txtCSPTotalACobrarMN As TextBox

    ''' <summary>
    ''' The strings and the DataSet start as Nothing, so any method that reads them before they are
    ''' assigned gets Nothing.
    ''' </summary>
    Dim pSRV As String
    Dim pBDD As String
    Dim pDGyCP As DataSet
    Dim pAlmacen As Integer
    Dim pUsuario As String

    'Tamaño de la pagina

    Private cpcColumna As Integer
    ''' <summary>
    ''' Each prefix has a Renglon and Columna pair of Integers, all starting at 0, which is also a
    ''' valid first row and column index, so a zero cannot be told apart from an unset value.
    ''' </summary>
    Private cpcRenglon As Integer
    Private cpColumna As Integer
    Private cpRenglon As Integer
    Private cspColumna As Integer
    Private cspRenglon As Integer


    'Constantes de los indices
    Private Const cxc_IdVentaE As Integer = 0
    ''' <summary>
    ''' cxc_ indices run from 0 to 17 without gaps; each amount pairs with its MN variant at the
    ''' next position, for example ImporteVenta 8 and ImporteVentaMN 9, Monto 11 and MontoMN 12.
    ''' </summary>
    Private Const cxc_Almacen As Integer = 1
    Private Const cxc_AlmacenNombre As Integer = 2
    Private Const cxc_Cliente As Integer = 3
    Private Const cxc_ClienteNombre As Integer = 4
    Private Const cxc_CreditoCliente As Integer = 5
    Private Const cxc_FechaDeVenta As Integer = 6
    Private Const cxc_HoraDeVenta As Integer = 7
    Private Const cxc_ImporteVenta As Integer = 8
    Private Const cxc_ImporteVentaMN As Integer = 9
    Private Const cxc_CantidadDeAbonos As Integer = 10
    Private Const cxc_Monto As Integer = 11
    Private Const cxc_MontoMN As Integer = 12
    Private Const cxc_Pagado As Integer = 13
    Private Const cxc_PagadoMN As Integer = 14
    Private Const cxc_Cambio As Integer = 15
    Private Const cxc_CambioMN As Integer = 16
    Private Const cxc_Pagar As Integer = 17
    ''' <summary>
    ''' cxc_Columnas is 18, one past the last index 17, so it equals the column count, and a loop
    ''' from 0 to cxc_Columnas - 1 visits each column once.
    ''' </summary>
    Private Const cxc_Columnas As Integer = 18

    ''' <summary>
    ''' cp_ indices run from 0 to 26 and cp_Columnas is 27, again one past the last; the three
    ''' cancellation fields follow the Cancelada flag at the start, and the Sustituir and Cancelar
    ''' actions take the last two positions.
    ''' </summary>
    Private Const cp_Cancelada As Integer = 0
    Private Const cp_ClaveDeCancelacion As Integer = 1
    Private Const cp_MotivoDeCancelacion As Integer = 2
    Private Const cp_TipoDeCancelacion As Integer = 3
    Private Const cp_Credito As Integer = 4
    Private Const cp_CreditoCliente As Integer = 5
    Private Const cp_Cliente As Integer = 6
    Private Const cp_Nombre As Integer = 7
    Private Const cp_OrdenDeCompra As Integer = 8
    Private Const cp_Fecha As Integer = 9
    Private Const cp_IdVenta As Integer = 10
    Private Const cp_Serie As Integer = 11
    Private Const cp_Folio As Integer = 12
    Private Const cp_CantidadDeAbonos As Integer = 13
    Private Const cp_Equivalencia As Integer = 14
    Private Const cp_PeriodoDeTiempo As Integer = 15
    Private Const cp_APartirDe As Integer = 16
    Private Const cp_TotalACobrar As Integer = 17
    Private Const cp_TotalCobrado As Integer = 18
    Private Const cp_Saldo As Integer = 19
    Private Const cp_VersionCFDI As Integer = 20
    Private Const cp_RFCEmisor As Integer = 21
    Private Const cp_RFCReceptor As Integer = 22
    Private Const cp_UUID As Integer = 23
    Private Const cp_Total As Integer = 24
    Private Const cp_Sustituir As Integer = 25
    Private Const cp_Cancelar As Integer = 26
    Private Const cp_Columnas As Integer = 27

    ''' <summary>
    ''' csp_ indices run from 0 to 17 with csp_Columnas at 18; moving any position means renumbering
    ''' every later constant and keeping csp_Columnas one past the highest.
    ''' </summary>
    Private Const csp_Credito As Integer = 0
    Private Const csp_CreditoCliente As Integer = 1
    Private Const csp_Cliente As Integer = 2
    Private Const csp_Nombre As Integer = 3
    Private Const csp_OrdenDeCompra As Integer = 4
    Private Const csp_Fecha As Integer = 5
    Private Const csp_IdVenta As Integer = 6
    Private Const csp_CantidadDeAbonos As Integer = 7
    Private Const csp_Equivalencia As Integer = 8
    Private Const csp_PeriodoDeTiempo As Integer = 9
    Private Const csp_APartirDe As Integer = 10
    Private Const csp_TotalACobrar As Integer = 11
    Private Const csp_TotalCobrado As Integer = 12
    Private Const csp_Saldo As Integer = 13
    Private Const csp_VersionCFDI As Integer = 14
    Private Const csp_NotaDeCredito As Integer = 15
    Private Const csp_Sustituir As Integer = 16
    Private Const csp_Cancelar As Integer = 17
    Private Const csp_Columnas As Integer = 18

    ''' <summary>
    ''' The Decimal fields start at 0, while the two Object fields start as Nothing and can later
    ''' hold a value of any type, so reading them needs a check or conversion.
    ''' </summary>
    Private pDEC As Decimal
    Private pPVAR As Decimal
    Private pIVIG As Object
    Private pFVIG As Object
    Private pVDC As Decimal
    Private pVDV As Decimal
    Private pVPM As Decimal


End Class
