' Declares the shared state for one part of a user control, with no logic of its own. It holds the
' grid columns and a picture box, and working references to a version-4.0 comprobante and its
' nested parts. It also declares integer constants that index tab pages and grid columns. Every
' object field starts as Nothing until other code assigns it.
Imports CrearUsaTKN

Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class handle these columns' events with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents dgvPresentacion As DataGridViewTextBoxColumn
    Friend WithEvents dgvContenido As DataGridViewTextBoxColumn
    Friend WithEvents dgvCveUnidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvUnidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecio As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescuento As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoR As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoRMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoT As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoTMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotal As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As DataGridViewTextBoxColumn
    ''' <summary>
    ''' As button columns, these two report clicks as cell clicks instead of text edits.
    ''' </summary>
    Friend WithEvents dgvModificar As DataGridViewButtonColumn
    Friend WithEvents dgvBorrar As DataGridViewButtonColumn
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' A class-level Dim is Private, so these references to the comprobante and its current child
    ''' items are shared only within this class.
    ''' </summary>
    Dim Comprobante As Comprobante4_0
    Dim Relacionados As Comprobante4_0.Relacionados4_0
    Dim Relacionado As Comprobante4_0.Relacionados4_0.Relacionado4_0
    Dim Emisor As Comprobante4_0.Emisor4_0, Receptor As Comprobante4_0.Receptor4_0
    Dim Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0
    Dim ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0
    Dim ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
    Dim ConIA As Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0
    Dim ConCP As Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0
    Dim ConCC As Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0
    Dim ConPT As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0
    Dim ConPTIA As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0
    Dim Impuestos As Comprobante4_0.Impuestos4_0
    Dim ImpR As Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
    Dim ImpT As Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0
    Dim Complemento As TimbreFiscalDigital4_0
    Dim Addenda As Comprobante4_0.Addenda4_0

    Dim pAlmacenNombre As String

    Dim RFC As String
    Dim _paymentMethod As String
    Dim _paymentTerms As String

    ''' <summary>
    ''' The three codes 0, 1 and 2 are distinct, so they can be compared with Select Case or
    ''' equality.
    ''' </summary>
    Const tdc_Ninguno = 0
    Const tdc_Cantidad = 1
    Const tdc_PUnitario = 2



    Const tp_Productos = 0
    Const tp_Pagos = 1
    ''' <summary>
    ''' tp_TabPages equals the number of tp_ values before it, so it can serve as a page count.
    ''' </summary>
    Const tp_TabPages = 2
    ''' <summary>
    ''' These are zero-based column indexes. gp_Columnas at 21 is one more than the highest index a
    ''' 21-column grid allows, so it works as a count.
    ''' </summary>
    Const gp_IdCompraD = 0
    Const gp_Secuencia = 1
    Const gp_Cantidad = 2
    Const gp_Producto = 3
    Const gp_Descripcion = 4
    Const gp_Presentacion = 5
    Const gp_Contenido = 6
    Const gp_CveUnidad = 7
    Const gp_Unidad = 8
    Const gp_Precio = 9
    Const gp_Total = 16
    Const gp_Columnas = 21

End Class
