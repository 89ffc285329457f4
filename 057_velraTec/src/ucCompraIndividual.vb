Imports System.Data.SqlClient
Imports System.Math
Imports mdlCFDI4_0

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    'Required by the ucUserControl Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvITClaveImpuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvITPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlRemision As System.Windows.Forms.Panel
    Friend WithEvents btnLeerXL As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbRemision As System.Windows.Forms.TextBox
    Friend WithEvents pnlFactura As System.Windows.Forms.Panel
    Friend WithEvents btnLeerXML As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbSFactura As System.Windows.Forms.TextBox
    Friend WithEvents tbNFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlMetodoDeImpuestos As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' WinForms keeps only one RadioButton checked among siblings in the same container. Checking
    ''' either of these two unchecks the other, provided they share a parent.
    ''' </summary>
    Friend WithEvents rbtnPrecioMasImpuestos As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnImpuestosIncluidos As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' dgvProductosOC's twelve column fields, dgvIdPedidoDOC through dgvPrecioVentaMNOC, share
    ''' their order with the gpoc_ constants, from gpoc_IdPedidoD = 0 to gpoc_PrecioVentaMN = 11.
    ''' </summary>
    Friend WithEvents dgvProductosOC As System.Windows.Forms.DataGridView
    Friend WithEvents scGridsDeProductos As System.Windows.Forms.SplitContainer
    Friend WithEvents scProductosEImpuestos As System.Windows.Forms.SplitContainer
    Friend WithEvents lblTituloProductosOC As System.Windows.Forms.Label
    Friend WithEvents dgvIdPedidoDOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidadOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvProductoOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveUnidadOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioMNOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalMNOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveSATOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioVentaOC As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioVentaMNOC As DataGridViewTextBoxColumn

    ''' <summary>
    ''' RaiseEvent on a VB event that has no handlers attached does nothing and throws nothing. The
    ''' signature comes from the CerrarElControlEventHandler delegate.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler

    ''' <summary>
    ''' These fields hold nodes of a Comprobante4_0 object model, from the root down to related
    ''' documents, issuer, receiver and a single concept. All of them are Nothing until assigned.
    ''' </summary>
    Private Comprobante As Comprobante4_0
    Private Relacionados As Comprobante4_0.Relacionados4_0
    Private Relacionado As Comprobante4_0.Relacionados4_0.Relacionado4_0
    Private Emisor As Comprobante4_0.Emisor4_0
    Private Receptor As Comprobante4_0.Receptor4_0
    Private Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0

    ''' <summary>
    ''' ConImpT and ConImpR are typed under a concept's Impuestos4_0. ImpT and ImpR further down are
    ''' typed under the comprobante-level Impuestos4_0. These are distinct nested types with
    ''' different paths.
    ''' </summary>
    Private ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0
    Private ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0

    ''' <summary>
    ''' ConIA, ConCP, ConCC and ConPT each hold a single child node of a concept, not a collection.
    ''' ConPTIA is nested one level deeper, under Parte4_0.
    ''' </summary>
    Private ConIA As Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0

    Private ConCP As Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0

    Private ConCC As Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0

    Private ConPT As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0
    Private ConPTIA As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0

    ''' <summary>
    ''' Impuestos is the comprobante-level tax node. ImpR and ImpT hold one retention and one
    ''' transfer entry within it.
    ''' </summary>
    Private Impuestos As Comprobante4_0.Impuestos4_0
    Private ImpR As Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
    Private ImpT As Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0

    ''' <summary>
    ''' Complemento is typed as TimbreFiscalDigital4_0, which is declared outside the Comprobante4_0
    ''' nesting, unlike every other node field here.
    ''' </summary>
    Private Complemento As TimbreFiscalDigital4_0

    Private Addenda As Comprobante4_0.Addenda4_0

    Private pAlmacenNombre As String

    ''' <summary>
    ''' RFC and PersonaFoM are strings that start as Nothing. RegimenFiscal is held as an Integer,
    ''' not as text.
    ''' </summary>
    Private RFC As String

    ''' <summary>
    ''' PageSize is fixed at 50. PageNumber and PageCount have no initializer, so both start at 0.
    ''' </summary>
    Private Const PageSize As Integer = 50

    ''' <summary>
    ''' MDP and FDP are strings that start as Nothing. They share their names with the tbMDP and
    ''' tbFDP boxes declared above.
    ''' </summary>
    Private MDP As String
    Private FDP As String

    'v6.9.9.0 { algoritmo para generar el precio de .add (in place) un nuevo precio para el producto: variables 
    Private pMonSel As Object
    Private Const tdc_Ninguno As Integer = 0
    Private Const tdc_Cantidad As Integer = 1
    Private Const tdc_PUnitario As Integer = 2
    'v6.9.9.0 }
    Private Const tp_Productos As Integer = 0
    Private Const tp_Pagos As Integer = 1
    Private Const tp_TabPages As Integer = 2

    ''' <summary>
    ''' The gpoc_ values are column positions for the order-products grid, matching the order of its
    ''' column fields. Inserting a column in the designer shifts every index after it, and these
    ''' constants must then be renumbered.
    ''' </summary>
    Private Const gpoc_IdPedidoD As Integer = 0
    Private Const gpoc_Cantidad As Integer = 1
    Private Const gpoc_Producto As Integer = 2
    Private Const gpoc_Descripcion As Integer = 3
    Private Const gpoc_CveUnidad As Integer = 4
    Private Const gpoc_Precio As Integer = 5
    Private Const gpoc_PrecioMN As Integer = 6
    Private Const gpoc_Total As Integer = 7
    Private Const gpoc_TotalMN As Integer = 8
    Private Const gpoc_ClaveSAT As Integer = 9
    Private Const gpoc_PrecioVenta As Integer = 10
    Private Const gpoc_PrecioVentaMN As Integer = 11
    ''' <summary>
    ''' gpoc_Columnas = 12 is a count, one past the last index gpoc_PrecioVentaMN = 11. For example,
    ''' a loop from 0 to gpoc_Columnas - 1 covers all twelve columns.
    ''' </summary>
    Private Const gpoc_Columnas As Integer = 12

    ''' <summary>
    ''' The gp_ values are column positions for dgvProductos, in the same order as its 21 column
    ''' fields. Price, tax and total columns alternate with their MN twins: gp_Precio = 9 and
    ''' gp_PrecioMN = 10, gp_Total = 16 and gp_TotalMN = 17.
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
    ''' <summary>
    ''' gp_Modificar and gp_Borrar are the positions of the two button columns. Cell events on
    ''' dgvProductos can compare e.ColumnIndex against them to tell a button click from an ordinary
    ''' cell click.
    ''' </summary>
    Private Const gp_Modificar As Integer = 19
    Private Const gp_Borrar As Integer = 20
    ''' <summary>
    ''' gp_Columnas = 21 is a count, one past gp_Borrar = 20. For example, For i = 0 To gp_Columnas
    ''' - 1 visits indexes 0 through 20, which is every dgvProductos column.
    ''' </summary>
    Private Const gp_Columnas As Integer = 21
End Class
