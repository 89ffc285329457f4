Imports System.ComponentModel

Imports clsGARLERA7N
Imports clsEspere.clsEspere
Imports clsEspere.clsChecklist
Imports clsGARLERA7NL.clsDocumentosPorPagarL
Imports clsGARLERA7NL.clsCadenasOriginales
Imports clsArchivosXML.clsXML_de_Facturas_CXP
Imports clsGARLERA7N.clsConsClientes
Imports clsGARLERA7N.clsConsProdYServ
Imports clsGARLERA7N.clsConsCuentasPorPagar
Imports clsGARLERA7N.clsConsProveedores
Imports clsGARLERA7N.clsConsTiposDeCambio
Imports clsGARLERA7N.clsConsCatSAT
Imports clsBuscarCodProdSAT.clsBuscarClaveProdSAT
Imports clsGARLERA7NL.clsProductosPrecios
Imports clsGARLERA7N.clsConsCuentasBancarias
Imports clsGARLERA7N.clsMantTpoDeMoneda
Imports clsGARLERA7N.clsRelFactura
Imports clsProcGenerales.clsProcGenerales
Imports clsGARLERA7N.clsConsProdYServX
Imports clsGARLERA7N.clsOrdenesDeCompra
Imports clsGARLERA7N.clsConsCuentasPorPagarP
Imports clsGARLERA7N.clsIdDivisas
Imports clsGARLERA7N.clsConfigSIFC
Imports clsGARLERA7N.clsMantCDyVFP
Imports clsGARLERA7N.clsConsDiasFeriados
Imports clsVideoTutorial.tutorialVideo
Imports clsBuscarP.clsBuscarProductos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnBuscarPS1 As Button
    Friend WithEvents tbDescripcionPS1 As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents btnBuscarPS3 As Button
    Friend WithEvents tbDescripcionPS3 As TextBox
    Friend WithEvents tbProductoS3 As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnBuscarPS2 As Button
    Friend WithEvents tbDescripcionPS2 As TextBox
    Friend WithEvents tbProductoS2 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents btnLeerXL As Button
    Friend WithEvents btnBorraTodo As Button
    Friend WithEvents btnAgregarProducto As Button
    ''' <summary>
    ''' Clicks on the two button columns, dgvModificar and dgvBorrar, arrive through this grid's
    ''' CellClick and CellContentClick events, carrying the column and row index, because
    ''' DataGridViewButtonColumn raises no click event of its own.
    ''' </summary>
    Friend WithEvents dgvSeries As DataGridView
    Friend WithEvents dgvIdCompraE As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraD As DataGridViewTextBoxColumn
    Friend WithEvents dgvSecuencia As DataGridViewTextBoxColumn
    Friend WithEvents dgvNoSerie As DataGridViewTextBoxColumn
    Friend WithEvents dgvModificar As DataGridViewButtonColumn
    Friend WithEvents dgvBorrar As DataGridViewButtonColumn
    Friend WithEvents Label31 As Label
    Friend WithEvents UcCapturarPrecios1 As aviCapturarPrecios.ucCapturarPrecios
    Friend WithEvents btnBorrarColor As Button
    Friend WithEvents btnBorrarTalla As Button
    Friend WithEvents ProgressBar As ProgressBar
    Friend WithEvents pbVideoTutorial As PictureBox
    ''' <summary>
    ''' The chosen path in FileName should be read only after ShowDialog returns DialogResult.OK;
    ''' any other result means the user made no selection.
    ''' </summary>
    Friend WithEvents ofd As OpenFileDialog
    ''' <summary>
    ''' One ToolTip instance serves any number of controls, with the text for each control
    ''' registered separately through SetToolTip.
    ''' </summary>
    Friend WithEvents TTip As ToolTip
    ''' <summary>
    ''' Images are addressed by index or key, and an index outside the collection throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents ilImagenes As ImageList
    Friend WithEvents pnlAlmacen As Panel
    Friend WithEvents pnlAnaquel As Panel
    Friend WithEvents pnlZona As Panel
    Friend WithEvents pnlNave As Panel
    Friend WithEvents chbProductoPP As CheckBox
    Friend WithEvents chbProductoSP As CheckBox
    Friend WithEvents lblProductoSP As Label
    Friend WithEvents pnlProductoSP As Panel
    Friend WithEvents tbIdPedidoD As TextBox
    Friend WithEvents lblIdPedidoD As Label
    Friend WithEvents pbProductoPP As PictureBox

    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached, so raising it needs no
    ''' check for subscribers. Its parameter list comes from the CerrarElControlEventHandler
    ''' delegate.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler

    ''' <summary>
    ''' These Strings start as Nothing. VB's = operator treats Nothing as equal to the empty string,
    ''' so a comparison with "" is True before any assignment, whereas calling a member such as Trim
    ''' or Length on the field would throw NullReferenceException.
    ''' </summary>
    Dim CodigoCapturado As String
    Dim DescripcionOriginal As String
    Dim PS1Capturado As String
    Dim PS2Capturado As String
    Dim PS3Capturado As String
    Dim pSalir As String
    Dim pNumeroDeProductoAnterior As String

    ''' <summary>
    ''' A Const is inlined wherever it is used at compile time. Because the value is relative, any
    ''' file path built from it alone resolves against the process's current directory, not the
    ''' executable's folder.
    ''' </summary>
    Const pRutaDeImagenesWebLocales As String = "imagenes"

    Dim ALMTable As DataTable
    ''' <summary>
    ''' Row arrays start as Nothing, so reading Length or looping with For Each before assignment
    ''' throws. A filter with no matches, such as DataTable.Select, returns an empty array whose
    ''' Length is 0.
    ''' </summary>
    Dim ALMRows() As DataRow

    ''' <summary>
    ''' This uses the same table-plus-row-array pairing as ALMTable and ALMRows. A row array keeps
    ''' references to the DataRow objects it was taken from, so rows deleted from the table
    ''' afterwards remain in the array, and reading their values throws
    ''' DeletedRowInaccessibleException.
    ''' </summary>
    Dim NavesTable As DataTable
    Dim NavesRows() As DataRow

    Dim ZonasTable As DataTable
    Dim ZonasRows() As DataRow

    Dim AnaquelesTable As DataTable
    Dim AnaquelesRows() As DataRow

    Dim pSRV As String
    Dim pBDD As String
    ''' <summary>
    ''' These identifiers start at 0, which no check in these declarations distinguishes from a real
    ''' value of 0.
    ''' </summary>
    Dim pIdCompraE As Int32
    Dim pIdCompraEO As Int32
    Dim pIdCompraDO As Int32
    Dim pAlmacenCompra As Int32
    Dim pNombreDeUsuario As String
    Dim pProcesoDeOperacion As Int32
    Dim pMoneda As String
    Dim pTipoMoneda As String
    Dim pPorcentajeDescuento As Decimal
    Dim pFormaDeIngreso As String
    Dim pImpuestosIncluidos As Boolean
    ''' <summary>
    ''' The field has no As clause, which compiles only with Option Strict Off, so its type is
    ''' Object. Stored values are boxed, members are bound at run time, and the field starts as
    ''' Nothing.
    ''' </summary>
    Dim pOrdenDeCompra
    Dim CopiarPrecios As Boolean

    ''' <summary>
    ''' Decimal keeps base-10 digits exactly and adds the operands' scales on multiplication. For
    ''' example, 12.50D * 17.25D gives 215.6250 with no binary rounding error, so rounding to cents
    ''' has to be done explicitly.
    ''' </summary>
    Dim pCostoPorUnidad As Decimal
    Dim pCantidadPorConversion As Decimal
    Dim pCantidadParaSubdivision As Decimal
    Dim pCostoParaSubdivision As Decimal
    Dim pIdCompraD As Int32
    Dim pProducto As String
    Dim pCantidad As Decimal
    ''' <summary>
    ''' Like pOrdenDeCompra, these four fields and the two that follow are Object. In a late-bound
    ''' comparison or sum, Nothing acts as the other operand's empty value: Nothing = "" is True and
    ''' Nothing + 1 gives 1, and the operation is resolved only at run time.
    ''' </summary>
    Dim pDescripcion
    Dim pPresentacion
    Dim pContenido As Decimal
    Dim pClaveMedida As String
    Dim pUnidad As String
    Dim pPrecioUnitario As Decimal
    Dim pPrecioUnitarioMN As Decimal
    Dim pDescuentoUnitario As Decimal
    Dim pSerie
    Dim pClaveSAT
    Dim pImpRet
    Dim pImpTra

End Class
