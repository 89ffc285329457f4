Imports clsGARLERA7N.clsGARLERA7n
Imports clsBuscarCodProdSAT
Imports clsBuscarP
Imports clsArchivosXML
Imports clsProcGenerales.fGenerales
Imports landaLia
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These designer controls are declared Friend, so any code in the same assembly can reach
    ''' them. WithEvents lets methods attach to their events with Handles clauses, and assigning a
    ''' different control to one of these fields moves those bindings to the new instance.
    ''' </summary>
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents lblAlmacen As Label
    Friend WithEvents tbDescripcionSAT As TextBox
    Friend WithEvents tbClaveSAT As TextBox
    Friend WithEvents btnBuscarClaveProdSAT As Button
    Friend WithEvents tbCantidad As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tbDescripcion As TextBox
    Friend WithEvents btnProductoDeKit As Button
    Friend WithEvents tbProducto As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tpPrecio As TabPage
    Friend WithEvents tpContenidoDelKit As TabPage
    Friend WithEvents tpInformacion As TabPage
    Friend WithEvents tabKits As TabControl
    Friend WithEvents btnTipsDeFotografias As Button
    Friend WithEvents btnEditarImagen As Button
    Friend WithEvents btnQuitarImagen As Button
    Friend WithEvents btnImagenDeArchivo As Button
    Friend WithEvents chbMostrarFotografia As CheckBox
    Friend WithEvents pbFotografia As PictureBox
    Friend WithEvents gbCostoTotal As GroupBox
    Friend WithEvents tbCostoTotal As TextBox
    Friend WithEvents gbCostoTotalMN As GroupBox
    Friend WithEvents tbCostoTotalMN As TextBox
    Friend WithEvents gbCosto As GroupBox
    Friend WithEvents tbCosto As TextBox
    Friend WithEvents gbCostoMN As GroupBox
    Friend WithEvents tbCostoMN As TextBox
    Friend WithEvents tbTipoCambio As TextBox
    Friend WithEvents pnlAlmacenaje As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents tbExistencia As TextBox
    Friend WithEvents tbStockMaximo As TextBox
    Friend WithEvents tbStockMinimo As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents cmbAnaquel As ComboBox
    Friend WithEvents cmbZona As ComboBox
    Friend WithEvents cmbNave As ComboBox
    Friend WithEvents cmbAlmacen As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents pnlAlmacen As Panel
    Friend WithEvents pnlAnaquel As Panel
    Friend WithEvents pnlZona As Panel
    Friend WithEvents pnlNave As Panel
    Friend WithEvents cmbFamilia As ComboBox
    Friend WithEvents cmbDepartamento As ComboBox
    Friend WithEvents cmbMarca As ComboBox
    Friend WithEvents cmbUnidadDeMedida As ComboBox
    Friend WithEvents tbContenido As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmbPresentacion As ComboBox
    Friend WithEvents btnFamilia As Button
    Friend WithEvents btnMedida As Button
    Friend WithEvents btnDepartamento As Button
    Friend WithEvents btnMarca As Button
    Friend WithEvents btnPresentacion As Button
    Friend WithEvents tpCaracteristicasAdicionales As TabPage
    Friend WithEvents btnBorrarTalla As Button
    Friend WithEvents btnBorrarColor As Button
    Friend WithEvents Label31 As Label
    Friend WithEvents GroupBox3 As GroupBox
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
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnBuscarPS1 As Button
    Friend WithEvents tbDescripcionPS1 As TextBox
    Friend WithEvents tbProductoS1 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents tbMetros3 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents tbVolumen As TextBox
    Friend WithEvents lblVolumen As Label
    Friend WithEvents tbLargo As TextBox
    Friend WithEvents lblLargo As Label
    Friend WithEvents tbAncho As TextBox
    Friend WithEvents lblAncho As Label
    Friend WithEvents tbAlto As TextBox
    Friend WithEvents lblAlto As Label
    Friend WithEvents cmbTalla As ComboBox
    Friend WithEvents btnTalla As Button
    Friend WithEvents cmbColor As ComboBox
    Friend WithEvents btnColor As Button
    Friend WithEvents tbModelo As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents tbCodigoAlterno As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents lblMensaje As Label
    Friend WithEvents btnListasYPorcentajes As Button
    ''' <summary>
    ''' This nested user control comes from another namespace. Because it is declared WithEvents,
    ''' any events it declares can be handled in this class through Handles clauses, the same way as
    ''' the built-in controls above.
    ''' </summary>
    Friend WithEvents UcCapturarPrecios1 As aviCapturarPrecios.ucCapturarPrecios

    ''' <summary>
    ''' Only code inside this class can raise this event with RaiseEvent. A host form subscribes
    ''' with AddHandler or a Handles clause, and raising the event with no subscriber does nothing.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler


    ''' <summary>
    ''' String fields start as Nothing rather than as text. A member call such as Trim or Length on
    ''' one of them before assignment throws.
    ''' </summary>
    Dim CodigoCapturado As String
    Dim CodigoCapturadoPK As String
    Dim PS1Capturado As String
    Dim PS2Capturado As String
    Dim PS3Capturado As String

    Dim DescripcionOriginal As String


    Dim pNumeroDeProductoAnterior As String

    ''' <summary>
    ''' A Const is compiled into the class and cannot be changed at run time. Its text is relative
    ''' and has no drive or root.
    ''' </summary>
    Const pRutaDeImagenesWebLocales As String = "imagenes"

    ''' <summary>
    ''' Each table is paired with an array of its rows. The DataRow objects in an array keep their
    ''' link to the table they came from, and the array is Nothing until assigned, so reading its
    ''' Length before then throws.
    ''' </summary>
    Private ALMTable As DataTable
    Private ALMRows() As DataRow

    Private NavesTable As DataTable
    Private NavesRows() As DataRow

    Private ZonasTable As DataTable
    Private ZonasRows() As DataRow

    Private AnaquelesTable As DataTable
    Private AnaquelesRows() As DataRow

    '*-------------------------------------*
    '* Variables de Entrada al Formulario  *
    '.-------------------------------------*
    '*-------------------------------------*

    '*------------------------------------------*
    '* Variables de Salida del Formulario       *
    '.------------------------------------------*
    Private pSVR As String
    Private pBDD As String
    Private pAlmacen As Integer             '.
    ''' <summary>
    ''' This field has no As clause, so its type is Object. It can hold any value, and operations on
    ''' it are bound at run time, so a bad conversion fails only when that line runs.
    ''' </summary>
    Private pAlmacenNombre        '.
    '   Motor De Compras en Linea.
    Private pIdCompraE As Integer
    ''' <summary>
    ''' This field, like the purchase id declared just above it, starts at 0 until it is assigned.
    ''' </summary>
    Private pIdCompraD As Integer
    Private pUsuario As String
    ''' <summary>
    ''' This field starts at 0 until code assigns it.
    ''' </summary>
    Private pProcesoDeOperacion As Integer

    Private pMoneda As String
    Private pFormaDeIngreso As String

    Private pProducto As String
    Private pCantidad As Decimal
    ''' <summary>
    ''' This field and the next one have no declared type, so both are Object and are converted
    ''' late, wherever they are used.
    ''' </summary>
    Private pDescripcion
    Private pPresentacion
    Private pContenido As Decimal
    Private pClaveMedida As String
    Private pUnidad As String

    ''' <summary>
    ''' These money fields are Decimal and start at 0. The MN field sits beside the plain one so the
    ''' two amounts can be kept separately.
    ''' </summary>
    Private pPrecioUnitario As Decimal
    Private pPrecioUnitarioMN As Decimal
    Private pDescuentoUnitario As Decimal

    '   Factuirar la Compra Electronicamente.
    'Facturar - REQUERIDAS
    Private pClaveSAT         'VARIABLE_SAT
    ''' <summary>
    ''' Like the tax-code field above it, this field has no As clause and is therefore Object,
    ''' holding whatever value is assigned.
    ''' </summary>
    Private pImpRet                 'VARIABLE_IMP

    ''' <summary>
    ''' This field is also an untyped Object. It stays Nothing until assigned, so any late-bound
    ''' member access on it before then throws.
    ''' </summary>
    Private pImpTra                 'VARIABLE_IMPUESTOS

End Class
