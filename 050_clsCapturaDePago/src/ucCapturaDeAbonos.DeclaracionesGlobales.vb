' Holds the shared state of a payment-capture user control and its setup and teardown. The state
' covers the server and database names, store and register numbers, document type, currencies and
' exchange rate, and supplier, purchase and payment ids. It also keeps national- and
' foreign-currency running totals and workflow flags. The constructor builds the designer
' controls, and Dispose releases them before base cleanup.
Imports System
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports clsBuscarNDC.clsBuscarNDC
Imports clsAVI7N.clsGenerales
Imports clsProcGenerales.clsProcGenerales
Imports clsImprimirNotaDeCredito.clsImprimirNotaDeCredito

Partial Public Class ucCapturaDeAbonos
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base-class disposal run even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not during
            ' finalization, and only when the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

#Region "Declaraciones Globales"
    ''' <summary>
    ''' These DataSets start as empty instances rather than Nothing.
    ''' </summary>
    Private pNDCVigentes As DataSet = New DataSet
    Private dsMonedaD As DataSet = New DataSet
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pAlmacen As Integer = 0
    Private pCaja As Integer = 0
    Private pTipoDeDocumento As String = ""
    Private pDGyCP As DataSet = New DataSet
    Private pMonedaNacional As String = ""
    Private pMonedaCompra As String = ""
    Private pTipoCambio As Decimal = 0
    Private pProveedor As Integer = 0
    Private pIdCompraE As Integer = 0
    Private pIdAbonoE As Integer = 0
    Private pNombreDeUsuario As String = ""
    Private pTotalAPagar As Decimal = 0
    Private pTotalAPagarMN As Decimal = 0
    Private pMON As String = ""
    Private pDES As String = ""
    Private pDEC As Decimal = 0
    Private pPVAR As Decimal = 0
    Private pVDC As Decimal = 0
    Private pVDV As Decimal = 0
    Private pVPM As Decimal = 0
    Private pPriVezGFValor As Boolean = True
    Private pImporteMN As Decimal = 0
    Private pSumaDeNDCMN As Decimal = 0
    Private pSumaDeNDCME As Decimal = 0
    Private pSumaDeDocumentosMN As Decimal = 0
    Private pSumaDeDocumentosME As Decimal = 0
    Private pTotalDelPago As Decimal = 0
    Private pCambio As Decimal = 0
    Private pCodigoDeFin As String = "NORMAL"
    Private dsNDC As DataSet = New DataSet
    Private GenerarNDC As Boolean = False
    Private IntroduciendoNDC As Boolean = False
    Private ClickEnRegistrar As Boolean = False
    Private Cargando As Boolean = True
    Private Bancarizado As Integer = 0
    Private SPEI As Boolean = False

    ''SPEI
    'Datos Bancarios Emisor
    'Datos Bancarios Receptor

#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before any other
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
