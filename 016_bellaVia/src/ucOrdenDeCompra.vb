Imports clsProcGenerales.clsProcGenerales
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucOrdenDeCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' InitializeComponent creates and places every WithEvents control and column declared below.
    ''' Until it runs those fields are Nothing, so nothing that touches a control may come before
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws, so the base control's own cleanup always happens.
        Try
            ' disposing is False when the call comes from the finalizer, and managed objects must
            ' not be touched then, so only the base cleanup runs. components can be Nothing, hence
            ' the check before calling into it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTTotalAPagar As System.Windows.Forms.Label
    Friend WithEvents lblNCantidad As System.Windows.Forms.Label
    Friend WithEvents lblCantidad As System.Windows.Forms.Label
    ''' <summary>
    ''' The twenty-eight unprefixed column fields line up in declaration order with the gp_ indices.
    ''' DataGridViewTextBoxColumn1 and DataGridViewTextBoxColumn2 fall at positions 22 and 23, the
    ''' slots the constants call gp_IdCompraE and gp_IdCompraD.
    ''' </summary>
    Friend WithEvents dgvIdVentaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaD As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Button columns such as this one, dgvCantidad and dgvPrecioFinalMN raise CellContentClick
    ''' when their cell is pressed, which lets a cell act as a command rather than plain text.
    ''' </summary>
    Friend WithEvents dgvProveedor As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvProveedorNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvClaveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitarioMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteDescontado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteDescontadoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinalMN As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvTotalAPagar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalAPagarMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvListaSeleccionada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCostoAsignado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClienteNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn

#Region "Declaraciones de Clases"

    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached, so whatever it signals
    ''' takes effect only if the hosting code subscribes.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler

    ''' <summary>
    ''' Both connection values are typed Object and start as Nothing, so they must be assigned
    ''' before any database work that uses them.
    ''' </summary>
    Dim pServidor As Object = Nothing 'Nombre del "Servidor" o Máquina 
    Dim pBaseDeDatos As Object = Nothing 'Nombre de la Instancia de la Base de Datos
    ''' <summary>
    ''' Created at field initialization, so it is an empty DataSet rather than Nothing and its
    ''' Tables collection can be read safely before anything loads it.
    ''' </summary>
    Dim pDGyCP As New DataSet 'Datos de la Empresa

    Dim pAlmacen As Integer = 0    'Almacen que se procesara, puede tomarse de los datos de configuracion de la empresa.
    Dim pUsuario As Object = Nothing
    Dim pPFIJO As Object = Nothing
    Dim pMonedaNacional As String = ""
    Dim pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Starts as the ISO 4217 code MXN. Being typed Object, it accepts any value assigned to it,
    ''' unlike pMonedaNacional, which is a String.
    ''' </summary>
    Dim pMonedaVenta As Object = "MXN"
    ''' <summary>
    ''' Starts at 1D. Decimal keeps a rate such as 17.3 exact, where a Double would store only an
    ''' approximation.
    ''' </summary>
    Dim pTdCSel As Decimal = 1D

    ''' <summary>
    ''' One helper instance per control, created when the control is constructed.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Like pDGyCP, it starts empty rather than Nothing.
    ''' </summary>
    Private dsArticulos As DataSet = New DataSet()

#End Region
#Region "Declaraciones para datagridview Articulos"
    'Definiciones para facilitar la lectura en el codigo.
    Const gd_IdVentaE As Integer = 0
    ''' <summary>
    ''' The constants stand in for column positions, so code can write Cells(gd_Cantidad) instead of
    ''' Cells(5). Because they are positional, moving a column in the grid without renumbering them
    ''' makes every lookup read the wrong cell.
    ''' </summary>
    Const gd_IdVentaD As Integer = 1
    Const gd_ClaveProdServ As Integer = 2
    Const gd_Producto As Integer = 3
    Const gd_Descripcion As Integer = 4
    Const gd_Cantidad As Integer = 5
    Const gd_Precio As Integer = 6
    Const gd_PrecioMN As Integer = 7
    Const gd_ImporteVenta As Integer = 8
    Const gd_ImporteVentaMN As Integer = 9
    Const gd_ListaDePrecios As Integer = 10
    Const gd_Cliente As Integer = 11
    Const gd_Nombre As Integer = 12
    ''' <summary>
    ''' Positions 13 and 14 follow the customer columns at 11 and 12; inserting a column before them
    ''' shifts every later index.
    ''' </summary>
    Const gd_IdCompraE As Integer = 13
    Const gd_IdCompraD As Integer = 14
    Const gd_Seleccionado As Integer = 15
    Const gd_Borrar As Integer = 16
    ''' <summary>
    ''' gd_Columnas is a count, not an index. The positions run 0 to 16, which makes 17, so a loop
    ''' over every column ends at gd_Columnas - 1.
    ''' </summary>
    Const gd_Columnas As Integer = 17
#End Region
#Region "Declarar definiciones para datagridview Ventas (Agrupados)"
    'Definiciones para facilitar la lectura en el codigo.
    Private Const ga_Producto As Integer = 0
    ''' <summary>
    ''' The same positional scheme applies here to the eight dgvA columns.
    ''' </summary>
    Private Const ga_Descripcion As Integer = 1
    Private Const ga_Registros As Integer = 2
    Private Const ga_CantidadAcumulada As Integer = 3
    Private Const ga_PrecioAcumulado As Integer = 4
    Private Const ga_PrecioAcumuladoMN As Integer = 5
    Private Const ga_Seleccionado As Integer = 6
    Private Const ga_Borrar As Integer = 7
    ''' <summary>
    ''' The last index, ga_Borrar, is 7, plus one gives 8, the number of dgvA column fields.
    ''' </summary>
    Private Const ga_Columnas As Integer = 8
#End Region
#Region "Declarar definiciones para datagridview OrdenDeCompra (DET)"
    'Definiciones para facilitar la lectura en el codigo.
    Const gp_IdVentaE As Integer = 0
    ''' <summary>
    ''' Without an access modifier, a class-level Const in Visual Basic is Private, so the gd_ and
    ''' gp_ constants are as private as the explicitly Private ga_ ones.
    ''' </summary>
    Const gp_IdVentaD As Integer = 1
    Const gp_Proveedor As Integer = 2
    Const gp_ProveedorNombre As Integer = 3
    Const gp_ClaveProdServ As Integer = 4
    Const gp_Producto As Integer = 5
    Const gp_Descripcion As Integer = 6
    Const gp_Cantidad As Integer = 7
    Const gp_ClaveUnidad As Integer = 8
    ''' <summary>
    ''' Currency and rate occupy positions 9 and 10, and each amount that follows comes as a pair,
    ''' such as 11 and 12, with the MN twin always one position after its counterpart.
    ''' </summary>
    Const gp_Moneda As Integer = 9
    Const gp_TipoCambio As Integer = 10
    Const gp_PrecioUnitarioD As Integer = 11
    Const gp_PrecioUnitarioDMN As Integer = 12
    Const gp_PorcentajeDescuentoD As Integer = 13
    Const gp_ImporteDescuentoD As Integer = 14
    Const gp_ImporteDescuentoDMN As Integer = 15
    Const gp_PrecioFinalD As Integer = 16
    Const gp_PrecioFinalDMN As Integer = 17
    ''' <summary>
    ''' The last index, gp_Borrar, is 27, plus one gives 28, matching the twenty-eight unprefixed
    ''' column fields.
    ''' </summary>
    Const gp_Columnas As Integer = 28
#End Region


End Class
