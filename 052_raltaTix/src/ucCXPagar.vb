Imports clsAVI7N.clsCambioMoneda
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucCXPagar
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FPPSerie As DataGridViewTextBoxColumn
    Friend WithEvents FPPFactura As DataGridViewTextBoxColumn
    Friend WithEvents FPPFechaF As DataGridViewTextBoxColumn
    Friend WithEvents FPPMonedaCompra As DataGridViewTextBoxColumn
    Friend WithEvents FPPTipoCambioCompra As DataGridViewTextBoxColumn
    Friend WithEvents FPPTotalAPagar As DataGridViewTextBoxColumn
    Friend WithEvents FPPTotalPagado As DataGridViewTextBoxColumn
    Friend WithEvents FPPSaldo As DataGridViewTextBoxColumn
    Friend WithEvents FPPAbonos As DataGridViewButtonColumn
    Friend WithEvents FPPCancelar As DataGridViewButtonColumn

#Region "Instancias Principales"
    'Variables locales a la instancia
    Private pBDD As String
    Private pSRV As String
    Private pAlmacen As Integer
    Private pAlmacenNombre As String
    ''' <summary>
    ''' Declared As Object, so it starts as Nothing and can hold a value of any type. It must be
    ''' checked and converted before it is used in arithmetic or comparisons.
    ''' </summary>
    Private pMonedaNacional As Object
    Private pUsuario As String
    ''' <summary>
    ''' This Decimal starts at 0 until it is assigned. Decimal keeps base-10 amounts exact, so 0.1 +
    ''' 0.2 gives exactly 0.3, with no binary rounding.
    ''' </summary>
    Private pCambio As Decimal
    Private pCodigoDeFin As String
    ''' <summary>
    ''' The integer starts at 0 and the flag starts at False, so both read as "no account, not
    ''' cancelled" until they are set.
    ''' </summary>
    Private pCuenta As Integer
    Private pCuentaCancelada As Boolean
#End Region

#Region "Hojas"
    'Hoja de Cuentas por Pagar tp_FPP
    Private cppColumna As Integer
    ''' <summary>
    ''' Each row field pairs with the column field just above it. Integers default to 0, so every
    ''' pair reads as position (0, 0) until it is assigned.
    ''' </summary>
    Private cppRenglon As Integer
    'Hoja de Cuentas por Pagar tp_FP
    Private cpColumna As Integer
    Private cpRenglon As Integer
    'Hoja de Cuentas por Pagar tp_FSP
    Private cspColumna As Integer
    Private cspRenglon As Integer
    'Hoja de Anticipos
    Private aColumna As Integer
    Private aRenglon As Integer
#End Region


    Private tabSeleccionado As Integer

    'Constantes para definir las pestañas
    'y evitar la introducción de otro tipo de datos
    Const tp_FPP As Integer = 0
    Const tp_FP As Integer = 1
    Const tp_FSP As Integer = 2
    Const tp_FC As Integer = 3
    Const tp_EDC As Integer = 4

    'Paginación
    Private PaginaFPP As Integer
    ''' <summary>
    ''' Each list tab gets one singular and one plural counter, named with that tab's prefix, so
    ''' each tab keeps its own paging state apart from the others. All eight start at 0.
    ''' </summary>
    Private PaginaFP As Integer
    Private PaginaFSP As Integer
    Private PaginaFC As Integer
    Private PaginasFPP As Integer
    Private PaginasFP As Integer
    Private PaginasFSP As Integer
    Private PaginasFC As Integer

    'Evitar que ejecute código durante la carga
    Private CargandoInformacion As Boolean

    'Evento Cargando
    'Moneda de Compra del Proveedor
    Private pDEC As Decimal
    Private pPVAR As Decimal

    ''' <summary>
    ''' Both are Object, so each stays Nothing until it is assigned and can hold any type. Readers
    ''' need to test for Nothing before converting either value to a date or number.
    ''' </summary>
    Private pIVIG As Object
    Private pFVIG As Object

    'Tombo de Dólares y Pesos
    Private pVDC As Decimal
    Private pVDV As Decimal
    Private pVPM As Decimal

    'Establece como se usa la tabla de Cuentas por Pagar
    'dgvCuentasPorPagar
    Const cxp_IdCompraE As Integer = 0
    Const cxp_Proveedor As Integer = 1
    Const cxp_Nombre As Integer = 2
    Const cxp_Fecha As Integer = 3
    Const cxp_Remision As Integer = 4
    Const cxp_SFactura As Integer = 5
    Const cxp_NFactura As Integer = 6
    Const cxp_FFactura As Integer = 7
    Const cxp_MONCompra As Integer = 8
    Const cxp_TDCCompra As Integer = 9
    Const cxp_TotalFinalMN As Integer = 10
    Const cxp_TotalPagado As Integer = 11
    Const cxp_Saldo As Integer = 12
    Const cxp_Columnas As Integer = 13
    'Establece como se usa la tabla de Pagos
    Const pag_IdAbonoE As Integer = 0
    Const pag_FechaProgramada As Integer = 1
    Const pag_FDP As Integer = 2
    Const pag_DescripcionFDP As Integer = 3
    Const pag_TotalAPagar As Integer = 4
    Const pag_FechaPago As Integer = 5
    Const pag_ImporteDelPago As Integer = 6
    Const pag_Pagar As Integer = 7
    Const pag_Columnas As Integer = 8

End Class
