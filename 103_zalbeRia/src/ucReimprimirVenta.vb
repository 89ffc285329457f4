' Declares a Windows Forms user control and the state it keeps. Its controls are filter inputs for
' dates, customer, warehouse, register, currency and invoiced status, three data grids split
' across two SplitContainers, and a set of paging buttons with page text boxes. The constructor
' builds the controls through InitializeComponent, and Dispose releases the designer's component
' container before the base control. Plain fields hold connection settings, a cached DataSet of
' registers, selection flags, remembered row and column positions, and paging values. Three groups
' of integer constants give column positions that match, in order, the three blocks of declared
' grid column fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucReimprimirVenta
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field below stays
    ''' Nothing until it creates and wires them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base control is still disposed even if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose call, not from the finalizer
            ' path, and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so Handles clauses can attach event handlers to
    ''' it directly.
    ''' </summary>
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents dgvVentas As DataGridView
    Friend WithEvents dgvPagos As System.Windows.Forms.DataGridView
    Friend WithEvents btnBuscar As Button
    Friend WithEvents tbEmpresa As TextBox
    Friend WithEvents tbCliente As TextBox
    Friend WithEvents tbNombreDelCliente As TextBox
    Friend WithEvents btnBuscarCliente As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents dtpFechaHasta As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents dtpFechaDesde As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblAlmacen As Label
    Friend WithEvents cmbAlmacenes As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents rbtnTodos As RadioButton
    Friend WithEvents rbtnOtro As RadioButton
    Friend WithEvents rbtnLocal As RadioButton
    Friend WithEvents tbIdVentaD As TextBox
    Friend WithEvents tbIdVentaE As TextBox
    Friend WithEvents cmbCajas As ComboBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents chbSeleccionarCaja As CheckBox
    Friend WithEvents pnlPaginacion As Panel
    Friend WithEvents tbPaginas As TextBox
    Friend WithEvents btnAtras As Button
    Friend WithEvents tbPagina As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnFinal As Button
    Friend WithEvents btnInicio As Button
    Friend WithEvents btnAdelante As Button
    Friend WithEvents cmbFacturadas As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents chbIncluirFechas As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents dgvArticulos As DataGridView
    Friend WithEvents tbPersonaFoM As TextBox
    Friend WithEvents tbRFC As TextBox
    Friend WithEvents tbRegimen As TextBox
    Friend WithEvents pnlMoneda As Panel
    Friend WithEvents chbMonedaNacional As CheckBox
    Friend WithEvents tbMonedaNacional As TextBox
    Friend WithEvents cmbMoneda As ComboBox
    Friend WithEvents Label7 As Label
    ''' <summary>
    ''' These fifteen column fields, in declaration order, line up with the ga_ constants 0 to 14;
    ''' for example, ga_PiezasDCliente (6) falls on dgvDCantidadDevuelta.
    ''' </summary>
    Friend WithEvents dgvDIdVentaE As DataGridViewTextBoxColumn
    Friend WithEvents dgvDIdVentad As DataGridViewTextBoxColumn
    Friend WithEvents dgvDClaveProdServ As DataGridViewTextBoxColumn
    Friend WithEvents dgvDProducto As DataGridViewButtonColumn
    Friend WithEvents dgvDDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvDCantidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvDCantidadDevuelta As DataGridViewTextBoxColumn
    Friend WithEvents dgvDMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvDPrecioUnitario As DataGridViewTextBoxColumn
    Friend WithEvents dgvDPrecioUnitarioMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvDImporteDeVenta As DataGridViewTextBoxColumn
    Friend WithEvents dgvDImporteVentaMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvListaDePrecio As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraE As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraD As DataGridViewTextBoxColumn
    ''' <summary>
    ''' These twelve column fields line up with the gp_ constants 0 to 11, so gp_Cambio (10) falls
    ''' on gdpCambio.
    ''' </summary>
    Friend WithEvents gdpIdVentaE As DataGridViewTextBoxColumn
    Friend WithEvents gdpIdAbonoE As DataGridViewButtonColumn
    Friend WithEvents gdpFechaDeCobro As DataGridViewTextBoxColumn
    Friend WithEvents gdpTotalACobrar As DataGridViewTextBoxColumn
    Friend WithEvents gdpTotalACobrarMN As DataGridViewTextBoxColumn
    Friend WithEvents gdpMonto As DataGridViewTextBoxColumn
    Friend WithEvents gdpMontoMN As DataGridViewTextBoxColumn
    Friend WithEvents gdpFechaPago As DataGridViewTextBoxColumn
    Friend WithEvents gdpPagado As DataGridViewTextBoxColumn
    Friend WithEvents gdpPagadoMN As DataGridViewTextBoxColumn
    Friend WithEvents gdpCambio As DataGridViewTextBoxColumn
    Friend WithEvents gdpCambioMN As DataGridViewTextBoxColumn
    Friend WithEvents tbMonedaVenta As TextBox
    ''' <summary>
    ''' These twenty-six column fields line up with the gv_ constants 0 to 25; for example,
    ''' gv_version (19) falls on dgvVersion and gv_VerAbonos (25) on dgvVerPagos.
    ''' </summary>
    Friend WithEvents dgvIdVentaE As DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvCaja As DataGridViewTextBoxColumn
    Friend WithEvents dgvOperacion As DataGridViewButtonColumn
    Friend WithEvents dgvCredito As DataGridViewTextBoxColumn
    Friend WithEvents dgvCreditoCliente As DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As DataGridViewTextBoxColumn
    Friend WithEvents dgvHora As DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoCambio As DataGridViewTextBoxColumn
    Friend WithEvents dgvMetodoDePago As DataGridViewButtonColumn
    Friend WithEvents dgvFormaDePago As DataGridViewButtonColumn
    Friend WithEvents dgvCliente As DataGridViewButtonColumn
    Friend WithEvents dgvNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgvReceptorRFC As DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVenta As DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVentaMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvSerieFactura As DataGridViewButtonColumn
    Friend WithEvents dgvNumeroFactura As DataGridViewButtonColumn
    Friend WithEvents dgvVersion As DataGridViewTextBoxColumn
    Friend WithEvents dgvCancelada As DataGridViewTextBoxColumn
    Friend WithEvents dgvVerArticulos As DataGridViewButtonColumn
    Friend WithEvents dgvTicket As DataGridViewButtonColumn
    Friend WithEvents dgvNota As DataGridViewButtonColumn
    Friend WithEvents dgvFactura As DataGridViewButtonColumn
    Friend WithEvents dgvVerPagos As DataGridViewButtonColumn

    ''' <summary>
    ''' The server, database, DataSet and user fields start as Nothing until something assigns them.
    ''' </summary>
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Assigning Nothing to an Integer in VB gives 0, so pAlmacen starts at 0, not as an empty
    ''' reference.
    ''' </summary>
    Private pAlmacen As Integer = Nothing
    Private pUsuario As String = Nothing

    ''' <summary>
    ''' The DataSet is created together with the control, so dsCajas is never Nothing, even before
    ''' it is filled.
    ''' </summary>
    Dim dsCajas As New DataSet
    ''' <summary>
    ''' The demo-version flag starts True, and pImprimirHojaOTicket starts as "T".
    ''' </summary>
    Dim pVersionDeDemostracion As Boolean = True
    Dim pImprimirHojaOTicket As String = "T"
    Dim ClicEnAceptar As Boolean = False
    Dim PermitirSeleccionarAlmacen As Boolean = False
    ''' <summary>
    ''' pCargando starts True at construction, so any code that checks it sees True until something
    ''' sets it False.
    ''' </summary>
    Dim pCargando As Boolean = True
    Dim pPrefijo As String = ""
    Dim pRutaDeReportes As String = ""
    ''' <summary>
    ''' These fields have no As clause, so they are typed Object and can hold any value, starting
    ''' from Nothing.
    ''' </summary>
    Dim pRFCAlmacen = Nothing
    Dim pCERAlmacen = Nothing
    Dim pTicket5880 As Boolean = False
    ''' <summary>
    ''' The selected currency text starts empty and its Decimal companion starts at 0.
    ''' </summary>
    Dim pMonSel As String = ""
    Dim pTdCSel As Decimal = 0
    ''' <summary>
    ''' Three row and column pairs, with suffixes A, V and P, each start at 0; they match the three
    ''' constant prefixes ga_, gv_ and gp_.
    ''' </summary>
    Dim RenglonA As Integer = 0
    Dim ColumnaA As Integer = 0
    Dim RenglonV As Integer = 0
    Dim ColumnaV As Integer = 0
    Dim RenglonP As Integer = 0
    Dim ColumnaP As Integer = 0
    Dim pMON As String = ""
    Dim pDES As String = ""
    Dim pDEC As Decimal = 0
    Dim pPVAR As Decimal = 0
    ''' <summary>
    ''' pIVIG and pFVIG are untyped and so are Object, unlike the Decimal fields around them, which
    ''' start at 0.
    ''' </summary>
    Dim pIVIG = Nothing
    Dim pFVIG = Nothing
    Dim pVDC As Decimal = 0
    Dim pVDV As Decimal = 0
    Dim pVPM As Decimal = 0

    ''' <summary>
    ''' Paging starts at page 1 with 50 rows per page; at that size, 120 rows would fill two whole
    ''' pages and part of a third.
    ''' </summary>
    Dim lPagina As Integer = 1
    Dim lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' These constants are fixed cell positions. Reordering the matching columns without updating
    ''' them would make cell reads by index land on the wrong column.
    ''' </summary>
    Private Const gv_IdVentaE As Integer = 0
    Private Const gv_Almacen As Integer = 1
    Private Const gv_Caja As Integer = 2
    Private Const gv_Operacion As Integer = 3
    Private Const gv_Credito As Integer = 4
    Private Const gv_CreditoCliente As Integer = 5
    Private Const gv_FechaDeVenta As Integer = 6
    Private Const gv_HoraDeVenta As Integer = 7
    Private Const gv_Moneda As Integer = 8
    Private Const gv_TipoCambio As Integer = 9
    Private Const gv_MDP As Integer = 10
    Private Const gv_FDP As Integer = 11
    Private Const gv_Cliente As Integer = 12
    Private Const gv_Nombre As Integer = 13
    Private Const gv_RFC As Integer = 14
    Private Const gv_ImporteVenta As Integer = 15
    Private Const gv_ImporteVentaMN As Integer = 16
    Private Const gv_SerieFactura As Integer = 17
    Private Const gv_NumeroFactura As Integer = 18
    Private Const gv_version As Integer = 19
    Private Const gv_Cancelada As Integer = 20
    Private Const gv_VerArticulos As Integer = 21
    Private Const gv_Ticket As Integer = 22
    Private Const gv_Nota As Integer = 23
    Private Const gv_Factura As Integer = 24
    Private Const gv_VerAbonos As Integer = 25
    ''' <summary>
    ''' gv_Columnas is one past the last index (25), so it equals the column count of 26.
    ''' </summary>
    Private Const gv_Columnas As Integer = 26

    Private Const ga_IdVentaE As Integer = 0
    Private Const ga_IdVentaD As Integer = 1
    Private Const ga_ClaveProdServ As Integer = 2
    Private Const ga_Producto As Integer = 3
    Private Const ga_Descripcion As Integer = 4
    Private Const ga_Cantidad As Integer = 5
    Private Const ga_PiezasDCliente As Integer = 6
    Private Const ga_Moneda As Integer = 7
    Private Const ga_Precio As Integer = 8
    Private Const ga_PrecioMN As Integer = 9
    Private Const ga_ImporteVenta As Integer = 10
    Private Const ga_ImporteVentaMN As Integer = 11
    Private Const ga_LDP As Integer = 12
    Private Const ga_IdCompraE As Integer = 13
    Private Const ga_IdCompraD As Integer = 14
    ''' <summary>
    ''' ga_Columnas is 15, the count of indexes 0 to 14.
    ''' </summary>
    Private Const ga_Columnas As Integer = 15

    Private Const gp_IdVentaE As Integer = 0
    Private Const gp_IdAbonoE As Integer = 1
    Private Const gp_FechaDeCobro As Integer = 2
    Private Const gp_TotalACobrar As Integer = 3
    Private Const gp_TotalACobrarMN As Integer = 4
    Private Const gp_Monto As Integer = 5
    Private Const gp_MontoMN As Integer = 6
    Private Const gp_FechaPago As Integer = 7
    Private Const gp_Pagado As Integer = 8
    Private Const gp_PagadoMN As Integer = 9
    Private Const gp_Cambio As Integer = 10
    Private Const gp_CambioMN As Integer = 11
    ''' <summary>
    ''' gp_Columnas is 12, the count of indexes 0 to 11.
    ''' </summary>
    Private Const gp_Columnas As Integer = 12

    ''' <summary>
    ''' Each helper object is created once with the control and kept as an instance field for the
    ''' control's lifetime.
    ''' </summary>
    Dim oMantOpCaja As New clsAVI7N.clsMantOpCaja
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oMantClientes As New clsAVI7N.clsMantClientes
End Class
