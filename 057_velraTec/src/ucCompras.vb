Imports clsAVI7N
Imports clsProcGenerales
Imports clsBuscarProveedor
Imports clsVideoTutorial
Imports consultarPedido = clsConsultarPedido
Imports clsBuscarP
Imports clsBuscar
Imports clsArchivosXML
Imports clsCrearUsaTKN
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCompras
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Stays Nothing unless the designer adds non-control components, which is why Dispose checks
    ''' it before disposing it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvImporteDescuentoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestosIncluidos As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvImpTraTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpTraTotalMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCostoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteCompraMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorVentaL0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorVentaMNL0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTSurtidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMDP As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvFDP As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvAnticipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvACredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalPagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalPagadoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPlazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAPartirD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPeriodoDeTiempo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEquivalenciaEnDias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFlete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFleteMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraEO As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "declaraciones globales"

    ''' <summary>
    ''' Starts as True, while the settings fields that follow are set to Nothing.
    ''' </summary>
    Private pCargando As Boolean = True
    ''' <summary>
    ''' Assigning Nothing gives each field its type's default: Nothing for the String fields, 0 for
    ''' Integer fields such as pAlmacen and pGrupo, and DateTime.MinValue for pFechaDeOperacion. An
    ''' unset date or store therefore looks exactly like a real 0 or MinValue.
    ''' </summary>
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pFechaDeOperacion As DateTime = Nothing
    Private pAlmacen As Integer = Nothing
    Private pAlmacenNombre As String = Nothing
    Private pUsuario As String = Nothing
    Private pGrupo As Integer = Nothing
    Private RFC As String = Nothing
    Private RegimenFiscal As Integer = Nothing
    Private PersonaFoM As String = Nothing

    ''' <summary>
    ''' Declared without an As clause, so its type is Object and Nothing here is a true null
    ''' reference, unlike the value-type fields around it.
    ''' </summary>
    Private pPFIJO = Nothing
    ''' <summary>
    ''' Both indices start at 0 because of the Nothing assignment. 0 is also a valid first column
    ''' and row, so a 0 alone does not mean that no cell has been recorded.
    ''' </summary>
    Private pColumna As Integer = Nothing                    'para obtener coninecia de las celdas en el Grid
    Private pRenglon As Integer = Nothing                    'para obtener coninecia de las celdas en el Grid

    ''' <summary>
    ''' Page numbering starts at 1, not 0. With the 50-row page size, the first page holds at most
    ''' 50 rows.
    ''' </summary>
    Private lPagina As Integer = 1                             'número de página a mostrar en el DataGridView
    Private lTamañoDePagina As Integer = 50                    'tamaño de la página (contiene los renglones que mostrar)

    ''' <summary>
    ''' Indices into the grid's column collection, so code can address a cell by meaning instead of
    ''' by a literal number. Each value must match its column's position in the grid, or reads and
    ''' writes land in the wrong column.
    ''' </summary>
    Private Const rc_IdCompraE As Integer = 0                  'constantes de columnas para el DataGridView
    Private Const rc_Proveedor As Integer = 1
    Private Const rc_ProveedorNombre As Integer = 2
    Private Const rc_Fecha As Integer = 3
    Private Const rc_TDDocumento As Integer = 4
    Private Const rc_TDDocumentoDescripcion As Integer = 5
    Private Const rc_Situacion As Integer = 6
    Private Const rc_SFactura As Integer = 7
    Private Const rc_NFactura As Integer = 8
    Private Const rc_Remision As Integer = 9
    Private Const rc_OrdenDeCompra As Integer = 10
    Private Const rc_FechaSurtido As Integer = 11
    Private Const rc_TotalSurtido As Integer = 12
    Private Const rc_TotalSurtidoMN As Integer = 13
    Private Const rc_PorcDescuento As Integer = 14
    Private Const rc_ImporteDescuento As Integer = 15
    Private Const rc_ImporteDescuentoMN As Integer = 16
    Private Const rc_ImpuestosIncluidos As Integer = 17
    Private Const rc_ImpTraTotal As Integer = 18
    Private Const rc_ImpTraTotalMN As Integer = 19
    Private Const rc_ValorTCosto As Integer = 20
    Private Const rc_ValorTCostoMN As Integer = 21
    Private Const rc_ImporteCompra As Integer = 22
    Private Const rc_ImporteCompraMN As Integer = 23
    Private Const rc_ValorVentaL0 As Integer = 24
    Private Const rc_ValorVentaMNL0 As Integer = 25
    Private Const rc_PiezasTSuridas As Integer = 26
    Private Const rc_PiezasTExistencia As Integer = 27
    Private Const rc_MetodoDePago As Integer = 28
    Private Const rc_FormaDePago As Integer = 29
    Private Const rc_Anticipo As Integer = 30
    Private Const rc_ACredito As Integer = 31
    Private Const rc_TotalPagado As Integer = 32
    Private Const rc_TotalPagadoMN As Integer = 33
    Private Const rc_Plazo As Integer = 34
    Private Const rc_APartirDe As Integer = 35
    Private Const rc_PDTiempoDescripcion As Integer = 36
    Private Const rc_EquivalenciaEnDias As Integer = 37
    Private Const rc_Flete As Integer = 38
    Private Const rc_FleteMN As Integer = 39
    Private Const rc_Moneda As Integer = 40
    Private Const rc_TipoCambio As Integer = 41
    Private Const rc_FechaIngreso As Integer = 42
    Private Const rc_UsuarioIngreso As Integer = 43
    Private Const rc_IdCompraEO As Integer = 44

    ''' <summary>
    ''' Equals the highest index, 44, plus one, which is the count of columns 0 through 44. It must
    ''' be updated along with any constant added after rc_IdCompraEO.
    ''' </summary>
    Private Const rc_Columnas As Integer = 45                  ' el número máximo de constantes de Columnas para el DataGridView

#End Region

    ''' <summary>
    ''' InitializeComponent builds every designer control and assigns the WithEvents fields above,
    ''' so it must run first in the constructor, before any other setup touches the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base UserControl disposal still runs even if disposing
        ' the component container throws. That base disposal releases the window handle and child
        ' controls.
        Try
            ' Managed components are released only on an explicit Dispose call, when disposing is
            ' True. During finalization other managed objects may already have been collected, so
            ' they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base class apply the same split between explicit
            ' disposal and finalization to its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
