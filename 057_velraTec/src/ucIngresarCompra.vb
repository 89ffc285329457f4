Imports System.Xml
Imports System.Data.SqlClient
Imports clsProcGenerales.clsUtilerias
Imports clsAVI7N.clsAVI
Imports clsAVI7N.clsAVI.CalculosInversos
Imports garveVex
Imports System.ComponentModel
Imports clsCrearUsaTKN.clsCrearUsaTKN

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvTotalVentaEstimado As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalVentaEstimadoMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvPorcUti As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As DataGridViewTextBoxColumn
    Friend WithEvents dgvProcesado As DataGridViewTextBoxColumn

    'Variables copiadas tal cual las que se usan en la importación de XML
    'Variables para revisar la información del comprobante
    ''' <summary>
    ''' Comprobante is typed as the CFDI 4.0 model from mdlCFDI4_0. The fields after it are typed as
    ''' the nested node classes of that model, such as related documents, issuer, receiver, concepts
    ''' and their parts, taxes and addenda.
    ''' </summary>
    Private Comprobante As mdlCFDI4_0.Comprobante4_0
    Private Relacionados As mdlCFDI4_0.Comprobante4_0.Relacionados4_0
    Private Relacionado As mdlCFDI4_0.Comprobante4_0.Relacionados4_0.Relacionado4_0
    Private Emisor As mdlCFDI4_0.Comprobante4_0.Emisor4_0
    Private Receptor As mdlCFDI4_0.Comprobante4_0.Receptor4_0
    Private Concepto As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0
    ''' <summary>
    ''' ConImpT and ConImpR use the per-concept tax types nested under Concepto4_0. ImpT and ImpR
    ''' below use the document-level types under Impuestos4_0, so the two pairs are not
    ''' interchangeable.
    ''' </summary>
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
    ''' TimbreFiscalDigital4_0 is declared directly in mdlCFDI4_0, not nested under Comprobante4_0,
    ''' unlike every other CFDI field here.
    ''' </summary>
    Private Complemento As mdlCFDI4_0.TimbreFiscalDigital4_0
    Private Addenda As mdlCFDI4_0.Comprobante4_0.Addenda4_0
    'Variables Copiadas de la venta.
    ''' <summary>
    ''' pDGyCP, dsImp and dsProductos hold Nothing until something assigns them. Reading their
    ''' Tables before that raises a NullReferenceException.
    ''' </summary>
    Dim pDGyCP As DataSet
    Dim pAlmacenNombre As String
    ''' <summary>
    ''' RegimenFiscal is stored as an Integer, while RFC and PersonaFoM are strings.
    ''' </summary>
    Dim RFC As String

    ''' <summary>
    ''' PageSize is a compile-time constant of 50. PageNumber and PageCount start at 0 until
    ''' assigned.
    ''' </summary>
    Const PageSize As Integer = 50

    'Variables para el calendario de pagos
    Dim MDP As String
    Dim FDP As String

    Const tdc_Ninguno As Integer = 0
    Const tdc_Cantidad As Integer = 1
    Const tdc_PUnitario As Integer = 2

    ''' <summary>
    ''' tp_Productos and tp_Pagos are page positions 0 and 1 in tcInformacion. tp_TabPages equals
    ''' the page count, 2, which is one past the last valid position.
    ''' </summary>
    Const tp_Productos As Integer = 0
    Const tp_Pagos As Integer = 1
    Const tp_TabPages As Integer = 2

    ''' <summary>
    ''' Each gp_ value is the position of the like-named product column declared above, from
    ''' dgvIdCompraD at 0 to dgvProcesado at 24. Unidad maps to gp_CveUnidad, PrecioUnitario to
    ''' gp_Precio and ClaveProdServ to gp_ClaveSAT.
    ''' </summary>
    Const gp_IdCompraD As Integer = 0
    Const gp_Secuencia As Integer = 1
    Const gp_Cantidad As Integer = 2
    Const gp_Producto As Integer = 3
    Const gp_Descripcion As Integer = 4
    Const gp_Presentacion As Integer = 5
    Const gp_Contenido As Integer = 6
    Const gp_CveUnidad As Integer = 7
    Const gp_Marca As Integer = 8
    Const gp_Departamento As Integer = 9
    Const gp_Familia As Integer = 10
    Const gp_Precio As Integer = 11
    Const gp_PrecioMN As Integer = 12
    Const gp_Descuento As Integer = 13
    Const gp_ImpuestoT As Integer = 14
    Const gp_ImpuestoTMN As Integer = 15
    Const gp_Total As Integer = 16
    Const gp_TotalMN As Integer = 17
    Const gp_PrecioVenta As Integer = 18
    Const gp_PrecioVentaMN As Integer = 19
    Const gp_TotalVentaEstimado As Integer = 20
    Const gp_TotalVentaEstimadoMN As Integer = 21
    Const gp_PorcUti As Integer = 22
    Const gp_ClaveSAT As Integer = 23
    Const gp_Procesado As Integer = 24

    ''' <summary>
    ''' gp_Columnas is 25, the number of product columns and one past the highest index,
    ''' gp_Procesado = 24. A loop from 0 To gp_Columnas - 1 visits each column once.
    ''' </summary>
    Const gp_Columnas As Integer = 25

End Class
