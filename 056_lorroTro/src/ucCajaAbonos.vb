Imports System.Data.SqlClient
Imports System.IO.StringWriter
Imports System.Windows.Forms
Imports MiveRa.Datos
Imports MiveRa.Datos.EncriptaTexto

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCajaAbonos
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Runs only for an explicit Dispose, not during finalization, and skips the container
            ' when the designer created no components that need one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in the Finally block so the base control still releases its window handle and
            ' child controls even if disposing the components container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlMoneda As System.Windows.Forms.Panel
    Friend WithEvents chbMonedaNacional As System.Windows.Forms.CheckBox
    Friend WithEvents tbMonedaNacional As System.Windows.Forms.TextBox
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbInteresMoratorio As System.Windows.Forms.TextBox
    Friend WithEvents tbInteresMoratorioMN As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    ''' <summary>
    ''' These 28 columns line up one for one with ga_IdVentaE through ga_ColorOriginal, so a column
    ''' inserted or moved here must be matched by renumbering the constants.
    ''' </summary>
    Friend WithEvents dgvIdVentaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdAbonoE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaDeCobro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalACobrar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalACobrarMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDiasVencidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAbono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAbonoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvInteres As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvInteresMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvInteresMoratorio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvInteresMoratorioMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvGastosCobranza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvGastosCobranzaMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionIMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionIM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionIMMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionGC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionGCMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSaldoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvVersionFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDiferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvColorOriginal As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' CDate(Nothing) yields the default Date value, so an unset operation date is that minimum
    ''' value and never Nothing.
    ''' </summary>
    Private pFechaDeOperacion As Date = CDate(Nothing)
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pAlmacen As Integer = 0
    Private pCaja As Integer = 0
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, unlike the server, database and user fields
    ''' around it.
    ''' </summary>
    Private pMonedaNacional As String = ""
    Private pIdVentaE As Integer = 0
    Private pUsuario As String = Nothing

    ''' <summary>
    ''' One DataSet instance lives for the whole life of the control.
    ''' </summary>
    Dim dsCajas As New DataSet
    Dim MostrarME As Boolean = False

    ''' <summary>
    ''' Starts as True, so the control behaves as a demonstration version until something sets it to
    ''' False.
    ''' </summary>
    Private pVersionDeDemostracion As Boolean = True
    Private pImprimirHojaOTicket As String = "T"
    ''' <summary>
    ''' Declared without an As clause, so under the language rules this field is typed Object and
    ''' only holds a String value.
    ''' </summary>
    Private pMonedaVenta = "MXN"
    ''' <summary>
    ''' Starts at one, a neutral multiplier for any amount it is applied to.
    ''' </summary>
    Private pTdCSel As Decimal = 1.0

    ''' <summary>
    ''' Can refer to tdp_Ninguno even though the constant is declared below it, because class-level
    ''' constants are resolved regardless of their order in the class.
    ''' </summary>
    Private pTipoDePago As Integer = tdp_Ninguno
    ''' <summary>
    ''' The four payment modes are distinct integers from 0 to 3; zero means no mode has been
    ''' chosen.
    ''' </summary>
    Private Const tdp_Ninguno = 0
    Private Const tdp_PagoVencido = 1
    Private Const tdp_PagoSelectivo = 2
    Private Const tdp_PagoAutomatico = 3
    Private Enum TipoDePago
        Nada = tdp_Ninguno
        PagoVencido = tdp_PagoVencido
        PagoSelectivo = tdp_PagoSelectivo
        PagoAutomatico = tdp_PagoAutomatico
    End Enum

    Private oImpTicket As clsImprimirTicket.clsImprimirTicket
    Private oImpNota As clsImprimirNota.clsImprimirNota
    Private oFactura40PPD As clsFactura.clsFactura40PPD

    ''' <summary>
    ''' Se aplica para los abonos en el pago selectivo
    ''' </summary>
    Private PagoSelectivoActivado As Boolean = False
    Private ClicEnAceptar As Boolean = False

    Private PermitirSeleccionarAlmacen As Boolean = False
    ''' <summary>
    ''' Starts as True, so code that checks it can tell the control is still being set up before it
    ''' is turned off.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pPrefijo As String = ""
    Private pRutaDeReportes As String = ""
    Private pImpresoraT1 As String = Nothing
    Private pITT48 As Boolean = False
    Private pITT58 As Boolean = False
    Private pITT80 As Boolean = False
    Private pImpresoraT2 As String = Nothing
    Private pIMT48 As Boolean = False
    Private pIMT58 As Boolean = False
    Private pIMT80 As Boolean = False

    Private pImpresoraD As String = Nothing
    ''' <summary>
    ''' Like pMonedaVenta, these two fields have no As clause, so they are Object and start as
    ''' Nothing.
    ''' </summary>
    Private pRFCAlmacen = Nothing
    Private pCERAlmacen = Nothing
    Private pTicket5880 As Boolean = False

    ''' <summary>
    ''' Page numbering starts at 1, not 0, with 50 rows per page.
    ''' </summary>
    Private lPagina As Integer = 1
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' A value of -1 stands for no row or column, since valid grid indices start at zero.
    ''' </summary>
    Private pRenglon As Integer = -1
    Private pColumna As Integer = -1

    ''' <summary>
    ''' Decimal keeps currency amounts exact, so no binary rounding error builds up.
    ''' </summary>
    Private pCambio As Decimal = 0.0
    Private pCodigoDeFin As String = ""

#Region "Grid Abonos"
    ''' <summary>
    ''' Each constant is a column index into dgvAbonos and must equal that column's position in the
    ''' grid.
    ''' </summary>
    Const ga_IdVentaE = 0
    Const ga_IdAbonoE = 1
    Const ga_FechaDeCobro = 2
    Const ga_TotalACobrar = 3
    ''' <summary>
    ''' A currency amount column is always followed directly by its MN twin; for example ga_Abono at
    ''' 8 pairs with ga_AbonoMN at 9, and ga_Saldo at 22 with ga_SaldoMN at 23.
    ''' </summary>
    Const ga_TotalACobrarMN = 4
    Const ga_MonedaVenta = 5
    Const ga_TipoCambio = 6
    Const ga_DiasVencidos = 7
    Const ga_Abono = 8
    Const ga_AbonoMN = 9
    Const ga_BonificacionI = 16
    Const ga_Diferencia = 26
    ''' <summary>
    ''' Holds the column count, one more than the last index: ga_ColorOriginal is 27, so ga_Columnas
    ''' is 28.
    ''' </summary>
    Const ga_Columnas = 28
#End Region

#Region "Grid Comenatarios"
    ''' <summary>
    ''' Column indices into dgvComentarios, numbered 0 through 6 in the order its columns are
    ''' declared.
    ''' </summary>
    Const ca_Id = 0
    Const ca_Modificar = 1
    Const ca_Fecha = 2
    Const ca_Hora = 3
    Const ca_Mensaje = 4
    Const ca_IdUsuario = 5
    Const ca_Usuario = 6
    ''' <summary>
    ''' Holds the column count, one more than ca_Usuario's index of 6.
    ''' </summary>
    Const ca_Columnas = 7
#End Region


    ''' <summary>
    ''' Only declared here, so it stays Nothing until an instance is assigned; any member call
    ''' before that raises a NullReferenceException.
    ''' </summary>
    Private oCapturarPago As clsCapturaDePago.clsCapturaDePagos

    ''' <summary>
    ''' The field initializers above run before InitializeComponent, so every p-prefixed default is
    ''' already in place by the time the designer creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
