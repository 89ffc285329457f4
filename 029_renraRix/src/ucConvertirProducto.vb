#Region "Librerias"
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TabPanel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucConvertirProducto
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de componentes
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvDescripcionS As DataGridViewTextBoxColumn
    Friend WithEvents dgvPresentacionS As DataGridViewTextBoxColumn
    Friend WithEvents dgvContenidoS As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveUnidadS As DataGridViewTextBoxColumn
    Friend WithEvents dgvUnidadS As DataGridViewTextBoxColumn
    Friend WithEvents dgvCostoUnitarioS As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescuentoS As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpRetS As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpTraS As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalS As DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidadConvertida As DataGridViewTextBoxColumn
    Friend WithEvents dgvCostoUnitarioConvertido As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServS As DataGridViewTextBoxColumn
    ''' <summary>
    ''' dgvBorrarS is another button column, and it sits at ps_Borrar = 20, the last position in its
    ''' group.
    ''' </summary>
    Friend WithEvents dgvBorrarS As DataGridViewButtonColumn
    Friend WithEvents pnlSeleccionDeCompras As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents dgvCompras As DataGridView
    ''' <summary>
    ''' This group runs in rc_ order from dgvIdCompra (0) to dgvIdCompraEO (35), which makes 36
    ''' columns and equals rc_Columnas.
    ''' </summary>
    Friend WithEvents dgvIdCompra As DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedor As DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedorNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenReceptor As DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As DataGridViewTextBoxColumn
    Friend WithEvents dgvTDDocumento As DataGridViewTextBoxColumn
    Friend WithEvents dgvTDDDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvSFactura As DataGridViewTextBoxColumn
    Friend WithEvents dgvNFactura As DataGridViewTextBoxColumn
    Friend WithEvents dgvRemision As DataGridViewTextBoxColumn
    Friend WithEvents dgvOrdenDeCompra As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaSurtido As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalSurtido As DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeCambio As DataGridViewTextBoxColumn
    Friend WithEvents dgvPorcDescuento As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCosto As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCostoMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTSurtidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDProveedor As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasATTraspasadas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasRTTraspasadas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasATConvertidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasRTConvertidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTVendidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDCliente As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTAInventario As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTRInventario As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasMerma As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTExistencia As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTApartado As DataGridViewTextBoxColumn
    Friend WithEvents dgvSituacion As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaIngreso As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioIngreso As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraEO As DataGridViewTextBoxColumn

#Region "Constructor"
#End Region

#Region "Variables Globales"
    ''' <summary>
    ''' A host subscribes to this event with AddHandler or Handles. RaiseEvent on it does nothing
    ''' when no handler is attached, so the control can raise it even when it is not hosted.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler

    Private pServidor As String
    Private pBaseDeDatos As String
    ''' <summary>
    ''' The DataSet is Nothing until it is assigned, so reading its tables before that throws
    ''' NullReferenceException.
    ''' </summary>
    Private pDGyCP As System.Data.DataSet
    Private pAlmacenNombre As String
    Private pUsuario As String
    Private RFC As String
    Private PersonaFoM As String

    ''' <summary>
    ''' These are the positions of the purchases columns. Reading a cell as row.Cells(rc_Fecha) gets
    ''' the sixth column (5), whatever the column is named.
    ''' </summary>
    Private Const rc_IdCompraE As Integer = 0
    Private Const rc_Proveedor As Integer = 1
    Private Const rc_ProveedorNombre As Integer = 2
    Private Const rc_Almacen As Integer = 3
    Private Const rc_AlmacenReceptor As Integer = 4
    Private Const rc_Fecha As Integer = 5
    Private Const rc_TDDocumento As Integer = 6
    Private Const rc_TDDocumentoDescripcion As Integer = 7
    Private Const rc_SFactura As Integer = 8
    Private Const rc_NFactura As Integer = 9
    Private Const rc_Remision As Integer = 10
    Private Const rc_OrdenDeCompra As Integer = 11
    Private Const rc_FechaSurtido As Integer = 12
    Private Const rc_TotalSurtido As Integer = 13
    Private Const rc_Moneda As Integer = 14
    Private Const rc_TipoCambio As Integer = 15
    Private Const rc_PorcDescuento As Integer = 16
    ''' <summary>
    ''' The constant is named rc_CostoFinal but sits at 17, the position of dgvValorTCosto, and
    ''' rc_CostoFinalMN at 18 lines up with dgvValorTCostoMN. The index counts, not the name.
    ''' </summary>
    Private Const rc_CostoFinal As Integer = 17
    Private Const rc_CostoFinalMN As Integer = 18
    Private Const rc_PiezasTSuridas As Integer = 19
    Private Const rc_PiezasTDProveedor As Integer = 20
    Private Const rc_PiezasATTraspasadas As Integer = 21
    Private Const rc_PiezasRTTraspasadas As Integer = 22
    Private Const rc_PiezasATConvertidas As Integer = 23
    Private Const rc_PiezasRTConvertidas As Integer = 24
    Private Const rc_PiezasTVendidas As Integer = 25
    Private Const rc_PiezasTDCliente As Integer = 26
    Private Const rc_PiezasTAInventario As Integer = 27
    Private Const rc_PiezasTRInventario As Integer = 28
    Private Const rc_PiezasTMerma As Integer = 29
    Private Const rc_PiezasTExistencia As Integer = 30
    Private Const rc_PiezasTApartado As Integer = 31
    Private Const rc_Situacion As Integer = 32
    Private Const rc_FechaIngreso As Integer = 33
    Private Const rc_UsuarioIngreso As Integer = 34
    Private Const rc_IdCompraEO As Integer = 35
    ''' <summary>
    ''' The count is one more than the last index: the last index is 35, so the count is 36. A
    ''' zero-based loop over these columns therefore runs from 0 to rc_Columnas - 1.
    ''' </summary>
    Private Const rc_Columnas As Integer = 36

    ''' <summary>
    ''' These are the positions of the product columns. Index 3 is the button column dgvCantidad, so
    ''' a click check compares e.ColumnIndex with gp_Cantidad.
    ''' </summary>
    Private Const gp_IdCompraE As Integer = 0
    Private Const gp_IdCompraD As Integer = 1
    Private Const gp_Secuencia As Integer = 2
    Private Const gp_Cantidad As Integer = 3
    Private Const gp_Producto As Integer = 4
    Private Const gp_Descripcion As Integer = 5
    Private Const gp_Presentacion As Integer = 6
    Private Const gp_Contenido As Integer = 7
    Private Const gp_CveUnidad As Integer = 8
    Private Const gp_Unidad As Integer = 9
    Private Const gp_PrecioUnitario As Integer = 10
    Private Const gp_Descuento As Integer = 11
    Private Const gp_ImpuestoR As Integer = 12
    Private Const gp_ImpuestoT As Integer = 13
    Private Const gp_Total As Integer = 14
    Private Const gp_ClaveSAT As Integer = 15
    ''' <summary>
    ''' 16 is the count, one more than gp_ClaveSAT = 15.
    ''' </summary>
    Private Const gp_Columnas As Integer = 16

    ''' <summary>
    ''' These are the positions of the selected-product columns. The CantidadConvertida (17) and
    ''' PUConvertido (18) columns come after ps_Total and are placed ahead of the claim key and the
    ''' delete button.
    ''' </summary>
    Private Const ps_IdConversionE As Integer = 0
    Private Const ps_IdConversionD As Integer = 1
    Private Const ps_IdCompraEO As Integer = 2
    Private Const ps_IdCompraDO As Integer = 3
    Private Const ps_Secuencia As Integer = 4
    Private Const ps_Cantidad As Integer = 5
    Private Const ps_Producto As Integer = 6
    Private Const ps_Descripcion As Integer = 7
    Private Const ps_Presentacion As Integer = 8
    Private Const ps_Contenido As Integer = 9
    Private Const ps_CveUnidad As Integer = 10
    Private Const ps_Unidad As Integer = 11
    Private Const ps_PrecioUnitario As Integer = 12
    Private Const ps_Descuento As Integer = 13
    Private Const ps_ImpuestoR As Integer = 14
    Private Const ps_ImpuestoT As Integer = 15
    Private Const ps_Total As Integer = 16
    Private Const ps_CantidadConvertida As Integer = 17
    Private Const ps_PUConvertido As Integer = 18
    Private Const ps_ClaveSAT As Integer = 19
    Private Const ps_Borrar As Integer = 20
    ''' <summary>
    ''' 21 is the count, one more than ps_Borrar = 20.
    ''' </summary>
    Private Const ps_Columnas As Integer = 21

#End Region

End Class
