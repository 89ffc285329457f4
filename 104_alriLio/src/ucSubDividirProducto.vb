' Declares the state of a Windows Forms user control, split across partial class files. It holds
' grid columns, panels and text boxes, and an event that hosts subscribe to. It also holds fields
' typed by the nested CFDI 4.0 classes of mdlCFDI4_0, several untyped fields, and integer
' constants that index grid columns and tab pages. The constants let code address cells and pages
' by name rather than by bare numbers.
Imports clsBuscarProveedor  'ProveedorSeleccionadoEventArgs
Imports clsBuscarP       'Buscar: ProductoEncontradoEventArgs
Imports clsProcGenerales
Imports clsAVI7N
Imports clsAVI7NL
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Six text-box columns declared WithEvents, so Handles clauses in the class can attach to
    ''' their events.
    ''' </summary>
    Friend WithEvents dgvITImpuesto As DataGridViewTextBoxColumn
    Friend WithEvents dgvITFactor As DataGridViewTextBoxColumn
    Friend WithEvents dgvITTasaOCuota As DataGridViewTextBoxColumn
    Friend WithEvents dgvITImporte As DataGridViewTextBoxColumn
    Friend WithEvents dgvITClaveImpuesto As DataGridViewTextBoxColumn
    Friend WithEvents dgvITPorcentaje As DataGridViewTextBoxColumn
    ''' <summary>
    ''' pnlRemision pairs one label with tbNotaORemision, while pnlFactura holds tbSFactura and
    ''' tbNFactura beside their labels.
    ''' </summary>
    Friend WithEvents pnlRemision As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents tbNotaORemision As TextBox
    Friend WithEvents pnlFactura As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents tbSFactura As TextBox
    Friend WithEvents tbNFactura As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbDocumento As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tbCostoMN As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents tbProducto As TextBox
    Friend WithEvents tbCantidad As TextBox
    Friend WithEvents tbProductoDescripcion As TextBox
    Friend WithEvents tbIdCompraEO As TextBox
    Friend WithEvents tbIdCompraDO As TextBox
    Friend WithEvents tbIdCompraER As TextBox
    Friend WithEvents lblCompraER As Label

#Region "Declaraciones"
    '0.1 Procedimientos publicos
    Public Event CerrarElControl As CerrarElControlEventHandler

    '1.3 Variables

    Private Comprobante As mdlCFDI4_0.Comprobante4_0
    ''' <summary>
    ''' Each field's type follows the nesting of Comprobante4_0. For example, ConImpT sits under
    ''' Conceptos4_0, Concepto4_0, Impuestos4_0 and Traslados4_0.
    ''' </summary>
    Private Relacionados As mdlCFDI4_0.Comprobante4_0.Relacionados4_0
    Private Relacionado As mdlCFDI4_0.Comprobante4_0.Relacionados4_0.Relacionado4_0
    Private Emisor As mdlCFDI4_0.Comprobante4_0.Emisor4_0
    Private Receptor As mdlCFDI4_0.Comprobante4_0.Receptor4_0
    Private Concepto As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0
    Private ConImpT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0
    Private ConImpR As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
    Private ConIA As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0
    Private ConCP As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0
    Private ConCC As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0
    Private ConPT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0
    Private ConPTIA As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0
    Private Impuestos As mdlCFDI4_0.Comprobante4_0.Impuestos4_0
    Private ImpR As mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
    Private ImpT As mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0
    ''' <summary>
    ''' Unlike its neighbours, Complemento is typed by TimbreFiscalDigital4_0, a class declared
    ''' directly in mdlCFDI4_0.
    ''' </summary>
    Private Complemento As mdlCFDI4_0.TimbreFiscalDigital4_0
    Private Addenda As mdlCFDI4_0.Comprobante4_0.Addenda4_0
    Private pALMNombre As String
    ''' <summary>
    ''' These fields have no As clause and no initializer, so they are typed Object and start as
    ''' Nothing.
    ''' </summary>
    Private pPRVNombre
    Private pTDDDescripcion
    Private pNOR
    Private pSerie
    Private pFolio
    Private pFPedido
    Private pFSurtido
    Private pPRODescripcion


    Private RFC As String
    Private MDP As String
    Private FDP As String

    Private pMonSel
    ''' <summary>
    ''' With no access modifier, these class-level constants are Private. Their values 0, 1 and 2
    ''' are distinct, so they can tell the three cases apart.
    ''' </summary>
    Const tdc_Ninguno As Integer = 0
    Const tdc_Cantidad As Integer = 1
    Const tdc_PUnitario As Integer = 2


    ''' <summary>
    ''' tp_TabPages equals the number of page indexes declared before it (0 and 1), so it can serve
    ''' as a count or an upper bound.
    ''' </summary>
    Private Const tp_Productos As Integer = 0
    Private Const tp_Pagos As Integer = 1
    Private Const tp_TabPages As Integer = 2

    ''' <summary>
    ''' Column indexes run without gaps from 0 to 20, so gp_Columnas = 21 is the column count.
    ''' Inserting a column means renumbering every later constant and raising gp_Columnas.
    ''' </summary>
    Private Const gp_IdCompraD As Integer = 0
    Private Const gp_Secuencia As Integer = 1
    Private Const gp_Cantidad As Integer = 2
    Private Const gp_Producto As Integer = 3
    Private Const gp_Descripcion As Integer = 4
    Private Const gp_Presentacion As Integer = 5
    Private Const gp_Contenido As Integer = 6
    Private Const gp_CveUnidad As Integer = 7
    Private Const gp_Unidad As Integer = 8
    Private Const gp_Precio As Integer = 9
    Private Const gp_PrecioMN As Integer = 10
    Private Const gp_Descuento As Integer = 11
    Private Const gp_ImpuestoR As Integer = 12
    Private Const gp_ImpuestoRMN As Integer = 13
    Private Const gp_ImpuestoT As Integer = 14
    Private Const gp_ImpuestoTMN As Integer = 15
    Private Const gp_Total As Integer = 16
    Private Const gp_TotalMN As Integer = 17
    Private Const gp_ClaveSAT As Integer = 18
    Private Const gp_Modificar As Integer = 19
    Private Const gp_Borrar As Integer = 20
    Private Const gp_Columnas As Integer = 21

#End Region
End Class
