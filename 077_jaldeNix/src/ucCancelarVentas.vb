Imports clsBuscar.clsPublicar
Imports System.Data.SqlClient
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCancelarVentas
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers elsewhere in the partial class attach with Handles clauses,
    ''' and any instance assigned to one of these fields is hooked to those handlers automatically;
    ''' the fields stay Nothing until InitializeComponent fills them in the constructor.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tbMonedaVenta As TextBox
    Friend WithEvents pnlMoneda As Panel
    Friend WithEvents chbMonedaNacional As CheckBox
    Friend WithEvents tbMonedaNacional As TextBox
    Friend WithEvents cmbMoneda As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents tbRegimen As TextBox
    Friend WithEvents tbRFC As TextBox
    Friend WithEvents tbPersonaFoM As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents chbIncluirFechas As CheckBox
    Friend WithEvents dtpFechaDesde As DateTimePicker
    Friend WithEvents dtpFechaHasta As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmbFacturadas As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlPaginacion As Panel
    Friend WithEvents tbPaginas As TextBox
    Friend WithEvents btnAtras As Button
    Friend WithEvents tbPagina As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnFinal As Button
    Friend WithEvents btnInicio As Button
    Friend WithEvents btnAdelante As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents cmbCajas As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents chbSeleccionarCaja As CheckBox
    Friend WithEvents tbIdVentaD As TextBox
    Friend WithEvents tbIdVentaE As TextBox
    Friend WithEvents lblAlmacen As Label
    Friend WithEvents cmbAlmacenes As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents rbtnTodos As RadioButton
    Friend WithEvents rbtnOtro As RadioButton
    Friend WithEvents rbtnLocal As RadioButton
    Friend WithEvents btnBuscar As Button
    Friend WithEvents tbEmpresa As TextBox
    Friend WithEvents tbCliente As TextBox
    Friend WithEvents tbNombreDelCliente As TextBox
    Friend WithEvents btnBuscarCliente As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    ''' <summary>
    ''' The columns of this grid are declared further down, from dgvIdVentaE to dgvCancelar, in the
    ''' same order as the gv_ index constants, 24 in all.
    ''' </summary>
    Friend WithEvents dgvVentas As DataGridView
    Friend WithEvents SplitContainer2 As SplitContainer
    ''' <summary>
    ''' This grid's columns follow in the order of the ga_ constants: dgvDIdVentaE at index 0
    ''' through dgvIdCompraD at index 14.
    ''' </summary>
    Friend WithEvents dgvArticulos As DataGridView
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
    ''' The twelve gdp columns declared next line up with gp_IdVentaE (0) through gp_CambioMN (11).
    ''' </summary>
    Friend WithEvents dgvPagos As DataGridView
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
    Friend WithEvents dgvIdVentaE As DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvCaja As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Of the sales columns, Operacion, MetodoDePago, FormaDePago, Cliente, SerieFactura,
    ''' NumeroFactura, VerArticulos, VerPagos and Cancelar are button columns whose cells draw as
    ''' buttons; Cancelada is a check box column and the rest show plain text.
    ''' </summary>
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
    Friend WithEvents dgvCancelada As DataGridViewCheckBoxColumn
    Friend WithEvents dgvVerArticulos As DataGridViewButtonColumn
    Friend WithEvents dgvVerPagos As DataGridViewButtonColumn
    Friend WithEvents dgvCancelar As DataGridViewButtonColumn

    ''' <summary>
    ''' Class-level Dim fields are Private, and these start as Nothing, so code that reads them
    ''' depends on an earlier assignment.
    ''' </summary>
    Dim pServidor As String = Nothing
    Dim pBaseDeDatos As String = Nothing
    ''' <summary>
    ''' pDGyCP starts as Nothing, while dsCajas is created at once, so dsCajas can be read before
    ''' any data is loaded but pDGyCP cannot.
    ''' </summary>
    Dim pDGyCP As System.Data.DataSet = Nothing
    Dim pAlmacen As Integer = 0
    Dim pUsuario As String = Nothing
    Dim dsCajas As System.Data.DataSet = New System.Data.DataSet
    Dim pVersionDeDemostracion As Boolean = True
    Dim pImprimirHojaOTicket As String = "T"
    Dim ClicEnAceptar As Boolean = False
    Dim PermitirSeleccionarAlmacen As Boolean = False
    ''' <summary>
    ''' pCargando begins True, so the control counts as loading from construction until some code
    ''' sets it False.
    ''' </summary>
    Dim pCargando As Boolean = True
    Dim pPrefijo As String = ""
    Dim pRutaDeReportes As String = ""
    ''' <summary>
    ''' pRFCAlmacen and pCERAlmacen, like pIVIG and pFVIG further down, have no As clause and are
    ''' therefore typed Object, holding Nothing until set.
    ''' </summary>
    Dim pRFCAlmacen = Nothing
    Dim pCERAlmacen = Nothing
    Dim pTicket5880 As Boolean = False
    Dim pMonSel As String = ""
    Dim pTdCSel As Decimal = 0D
    ''' <summary>
    ''' Three row and column pairs, all starting at 0, which is also the first valid row and column
    ''' index of a DataGridView.
    ''' </summary>
    Dim RenglonA As Integer = 0
    Dim ColumnaA As Integer = 0
    Dim RenglonV As Integer = 0
    Dim ColumnaV As Integer = 0
    Dim RenglonP As Integer = 0
    Dim ColumnaP As Integer = 0
    Dim pMON As String = ""
    Dim pDES As String = ""
    Dim pDEC As Decimal = 0D
    Dim pPVAR As Decimal = 0D
    Dim pVDC As Decimal = 0D
    Dim pVDV As Decimal = 0D
    Dim pVPM As Decimal = 0D
    ''' <summary>
    ''' Pages are counted from 1 and each page is sized at 50 rows; by this size, 120 rows split
    ''' into pages of 50, 50 and 20.
    ''' </summary>
    Dim lPagina As Int32 = 1
    Dim lTamañoDePagina As Int32 = 50
    ''' <summary>
    ''' Column positions in dgvVentas, one for each column field declared above and in the same
    ''' order. Because they are Const, every indexer that uses them is fixed at compile time, and
    ''' inserting a column means renumbering every later constant and the count.
    ''' </summary>
    Const gv_IdVentaE As Integer = 0
    Const gv_Almacen As Integer = 1
    Const gv_Caja As Integer = 2
    Const gv_Operacion As Integer = 3
    Const gv_Credito As Integer = 4
    Const gv_CreditoCliente As Integer = 5
    Const gv_FechaDeVenta As Integer = 6
    Const gv_HoraDeVenta As Integer = 7
    Const gv_Moneda As Integer = 8
    Const gv_TipoCambio As Integer = 9
    Const gv_MDP As Integer = 10
    Const gv_FDP As Integer = 11
    Const gv_Cliente As Integer = 12
    Const gv_Nombre As Integer = 13
    Const gv_RFC As Integer = 14
    Const gv_ImporteVenta As Integer = 15
    Const gv_ImporteVentaMN As Integer = 16
    Const gv_SerieFactura As Integer = 17
    Const gv_NumeroFactura As Integer = 18
    Const gv_version As Integer = 19
    Const gv_VerArticulos As Integer = 21
    Const gv_VerAbonos As Integer = 22
    Const gv_Cancelar As Integer = 23
    ''' <summary>
    ''' The sales column count is derived as 23 + 1 = 24, so it stays one past gv_Cancelar when that
    ''' index changes.
    ''' </summary>
    Const gv_Columnas As Integer = gv_Cancelar + 1

    ''' <summary>
    ''' Positions in dgvArticulos, 0 to 14, in the declaration order of the dgvD and dgvIdCompra
    ''' column fields.
    ''' </summary>
    Const ga_IdVentaE As Integer = 0
    Const ga_IdVentaD As Integer = 1
    Const ga_ClaveProdServ As Integer = 2
    Const ga_Producto As Integer = 3
    Const ga_Descripcion As Integer = 4
    Const ga_Cantidad As Integer = 5
    ''' <summary>
    ''' Position 6 lines up with the dgvDCantidadDevuelta field in declaration order.
    ''' </summary>
    Const ga_PiezasDCliente As Integer = 6
    Const ga_Moneda As Integer = 7
    Const ga_Precio As Integer = 8
    Const ga_PrecioMN As Integer = 9
    Const ga_ImporteVenta As Integer = 10
    Const ga_ImporteVentaMN As Integer = 11
    Const ga_LDP As Integer = 12
    Const ga_IdCompraE As Integer = 13
    Const ga_IdCompraD As Integer = 14
    ''' <summary>
    ''' The item column count is 14 + 1 = 15.
    ''' </summary>
    Const ga_Columnas As Integer = ga_IdCompraD + 1

    ''' <summary>
    ''' Positions in dgvPagos, following the gdp column fields.
    ''' </summary>
    Const gp_IdVentaE As Integer = 0
    Const gp_IdAbonoE As Integer = 1
    Const gp_FechaDeCobro As Integer = 2
    Const gp_TotalACobrar As Integer = 3
    Const gp_TotalACobrarMN As Integer = 4
    Const gp_Monto As Integer = 5
    Const gp_MontoMN As Integer = 6
    Const gp_FechaPago As Integer = 7
    Const gp_Pagado As Integer = 8
    Const gp_PagadoMN As Integer = 9
    Const gp_Cambio As Integer = 10
    Const gp_CambioMN As Integer = 11
    ''' <summary>
    ''' The payment column count is 11 + 1 = 12.
    ''' </summary>
    Const gp_Columnas As Integer = gp_CambioMN + 1
    ''' <summary>
    ''' These helper objects are built once per control instance by field initializers, which VB
    ''' runs before the constructor body, so they already exist when InitializeComponent runs and
    ''' are shared by every method of the control.
    ''' </summary>
    Private oMantOpCaja As New clsAVI7N.clsMantOpCaja()
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales()
    Private oMantClientes As New clsAVI7N.clsMantClientes()

    ''' <summary>
    ''' InitializeComponent has to run first, because until it does every WithEvents control field
    ''' above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class still releases the control even if disposing the
        ' component container throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then managed objects
            ' such as components are left alone and only the base cleanup runs; the Nothing check
            ' covers a components container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' UserControl's own Dispose releases the window handle and the child controls held in
            ' its Controls collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
