Imports System.Data.SqlClient
Imports clsBuscarNDC.clsBuscarNDC
Imports clsCapturaDePago.cCapturaDePagos
Imports clsAVI7N.cAVI7N
Imports clsProcGenerales.Script.clsObjetosGenerales
Imports clsProcGenerales.Script.clsProcGenerales
Imports clsImprimirNotaDeCredito.Imprimir


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgBELTAVEL As PictureBox
    Friend WithEvents pbBELTAVEL As PictureBox
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvUUID As DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteUtilizado As DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteUtilizadoMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvSobrante As DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrarNDC As DataGridViewButtonColumn
    Friend WithEvents lblAnticipoMN As Label
    Friend WithEvents tbAnticipoMN As TextBox
    Friend WithEvents lblAnticipo As Label
    Friend WithEvents tbAnticipo As TextBox
    Friend WithEvents pnlPago As Panel
    Friend WithEvents pnlPagoMN As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label24 As Label
    ''' <summary>
    ''' These four columns follow gp_ 0 to 3, and gp_Columnas is 4.
    ''' </summary>
    Friend WithEvents dgvPago As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaDePago As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorDePago As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorDelPagoMN As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Listeners attach through AddHandler, or through a WithEvents field and a Handles clause,
    ''' with a method matching SalirDePagosEventHandler. Raising the event with no subscribers does
    ''' nothing.
    ''' </summary>
    Public Event SalirDePagos As SalirDePagosEventHandler

    ''' <summary>
    ''' pRFC, pRegimen and pProgramaOrigen have no As clause, so they are Object and compile only
    ''' with Option Strict Off. Reads from them are late-bound, and a mismatched value fails at run
    ''' time rather than at compile time.
    ''' </summary>
    Private pRFC
    Private pRegimen

    ''' <summary>
    ''' pIVIG and pFVIG are untyped and therefore Object, unlike the Decimal fields around them.
    ''' </summary>
    Private pIVIG
    Private pFVIG

    ''' <summary>
    ''' pMetodoDePago and pFormaDePago are Object, so comparisons against them are late-bound.
    ''' </summary>
    Private pMetodoDePago
    Private pFormaDePago
    ''' <summary>
    ''' pMonedaExtranjera is a rank-2 Object array with no bounds, as are pNotasDeCredito and
    ''' pDocumentos, so each is Nothing until a ReDim sizes it. ReDim Preserve can resize only the
    ''' last dimension, so a layout that grows by rows has to keep rows in that dimension.
    ''' </summary>
    Private pMonedaExtranjera(,)
    Private pNotasDeCredito(,)
    Private pDocumentos(,)
    ''' <summary>
    ''' Everything from pRFCACT to CtaBeneficiario is untyped and holds Object values.
    ''' </summary>
    Private pRFCACT
    Private pNombreACT
    Private pRegimenACT
    Private pDomicilioACT

    ''' <summary>
    ''' The ga_ constants name positions 0 to 26 of a 27-slot row. Most amounts come in pairs whose
    ''' MN twin sits at the next index: for example, ga_Abono = 8 and ga_AbonoMN = 9, and ga_Saldo =
    ''' 22 and ga_SaldoMN = 23.
    ''' </summary>
    Private Const ga_IdVentaE = 0
    Private Const ga_IdAbonoE = 1
    Private Const ga_FechaDeCobro = 2
    Private Const ga_TotalACobrar = 3
    Private Const ga_TotalACobrarMN = 4
    Private Const ga_MonedaVenta = 5
    Private Const ga_TipoCambio = 6
    Private Const ga_DiasVencidos = 7
    Private Const ga_Abono = 8
    Private Const ga_AbonoMN = 9
    Private Const ga_Interes = 10
    Private Const ga_InteresMN = 11
    Private Const ga_InteresMoratorio = 12
    Private Const ga_InteresMoratorioMN = 13
    Private Const ga_GastosCobranza = 14
    Private Const ga_GastosCobranzaMN = 15
    Private Const ga_BonificacionI = 16
    Private Const ga_BonificacionIMN = 17
    Private Const ga_BonificacionIM = 18
    Private Const ga_BonificacionIMMN = 19
    Private Const ga_BonificacionGC = 20
    Private Const ga_BonificacionGCMN = 21
    Private Const ga_Saldo = 22
    Private Const ga_SaldoMN = 23
    Private Const ga_Seleccionado = 24
    Private Const ga_Diferencia = 25
    Private Const ga_ColorOriginal = 26
    ''' <summary>
    ''' ga_Columnas is a count, so a loop over slots runs from 0 to ga_Columnas - 1, that is 0 to
    ''' 26. Inserting a slot means renumbering the constants after it and raising this count by one;
    ''' otherwise anything sized from it is one slot short.
    ''' </summary>
    Private Const ga_Columnas = 27

    ''' <summary>
    ''' The gndc_ positions 0 to 16 are the credit-note grid's columns, ending with the delete
    ''' button at gndc_Borrar = 16.
    ''' </summary>
    Private Const gndc_IdNDCE = 0
    Private Const gndc_NotaDeCredito = 1
    Private Const gndc_FechaNDC = 2
    Private Const gndc_Cliente = 3
    Private Const gndc_ClienteNombre = 4
    Private Const gndc_IdVentaEO = 5
    Private Const gndc_FormaDePago = 6
    Private Const gndc_Moneda = 7
    Private Const gndc_TipoCambio = 8
    Private Const gndc_Valor = 9
    Private Const gndc_ValorMN = 10
    Private Const gndc_Descripcion = 11
    Private Const gndc_UUID = 12
    Private Const gndc_Utilizado = 13
    Private Const gndc_UtilizadoMN = 14
    Private Const gndc_NotaPorSobrante = 15
    Private Const gndc_Borrar = 16
    Private Const gndc_Columnas = 17
    ''' <summary>
    ''' The andc_ constants repeat gndc_ 0 to 15 value for value but have no delete-button field, so
    ''' andc_Campos = 16 is one less than gndc_Columnas = 17. A field taken from grid column k lands
    ''' at the same position k here, for k from 0 to 15.
    ''' </summary>
    Private Const andc_IdNDCE = 0
    Private Const andc_NotaDeCredito = 1
    Private Const andc_FechaNDC = 2
    Private Const andc_Cliente = 3
    Private Const andc_ClienteNombre = 4
    Private Const andc_IdVentaEO = 5
    Private Const andc_FormaDePago = 6
    Private Const andc_Moneda = 7
    Private Const andc_TipoCambio = 8
    Private Const andc_Valor = 9
    Private Const andc_ValorMN = 10
    Private Const andc_Descripcion = 11
    Private Const andc_UUID = 12
    Private Const andc_Utilizado = 13
    Private Const andc_UtilizadoMN = 14
    Private Const andc_NotaPorSobrante = 15
    Private Const andc_Campos = 16

    ''' <summary>
    ''' The gd_ constants are Public, unlike the ga_, gndc_ and gp_ groups, so code outside the
    ''' class can name the document grid's columns.
    ''' </summary>
    Public Const gd_FechaPago = 0
    Public Const gd_FormaPagoP = 1
    Public Const gd_DescripcionFDP = 2
    Public Const gd_MonedaP = 3
    Public Const gd_TipoCambioP = 4
    Public Const gd_Monto = 5
    Public Const gd_MontoMN = 6
    Public Const gd_NumOperacion = 7
    Public Const gd_RFCEmisorCtaOrd = 8
    Public Const gd_NomBancoOrdExt = 9
    Public Const gd_CtaOrdenante = 10
    Public Const gd_RFCEmisorCtaBen = 11
    Public Const gd_CtaBeneficiario = 12
    Public Const gd_TipoCadPago = 13
    Public Const gd_CertPago = 14
    Public Const gd_CadPago = 15
    Public Const gd_SelloPago = 16
    Public Const gd_Borrar = 17
    Public Const gd_Columnas = 18

    ''' <summary>
    ''' The ad_ constants match gd_ from 0 to 16. In place of the button column gd_Borrar = 17, this
    ''' layout has ad_Utilizado = 17 and ad_UtilizadoMN = 18, so ad_Campos is 19 against gd_Columnas
    ''' = 18.
    ''' </summary>
    Public Const ad_FechaPago = 0
    Public Const ad_FormaPagoP = 1
    Public Const ad_DescripcionFDP = 2
    Public Const ad_MonedaP = 3
    Public Const ad_TipoCambioP = 4
    Public Const ad_Monto = 5
    Public Const ad_MontoMN = 6
    Public Const ad_NumOperacion = 7
    Public Const ad_RFCEmisorCtaOrd = 8
    Public Const ad_NomBancoOrdExt = 9
    Public Const ad_CtaOrdenante = 10
    Public Const ad_RFCEmisorCtaBen = 11
    Public Const ad_CtaBeneficiario = 12
    Public Const ad_TipoCadPago = 13
    Public Const ad_CertPago = 14
    Public Const ad_CadPago = 15
    Public Const ad_SelloPago = 16
    Public Const ad_Utilizado = 17
    Public Const ad_UtilizadoMN = 18
    Public Const ad_Campos = 19

    ''' <summary>
    ''' The gp_ constants give the positions of the four instalment columns: payment, date, value
    ''' and value in national currency.
    ''' </summary>
    Private Const gp_Pago = 0
    Private Const gp_Fecha = 1
    Private Const gp_Valor = 2
    Private Const gp_ValorMN = 3
    Private Const gp_Columnas = 4

End Class
