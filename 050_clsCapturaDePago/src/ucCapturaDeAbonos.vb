' Declares the state of a Windows Forms user control: its designer-managed labels, text boxes,
' pickers, buttons and pictures, an outgoing SalirDeAbonos event, and private Object fields for
' tax identifiers, dates, payment method and form, and the two parties of a bank transfer. Three
' two-dimensional Object arrays hold tabular data. Four blocks of integer constants give
' zero-based column positions for such tables. Each block ends with a count equal to its last
' index plus one.
Imports clsProcGenerales.ProcGenerales

Imports System.Data.Common
Imports System.Data.SqlClient

Imports clsAVI7N.AVI7N
Imports clsProcGenerales.ProcGenerales.beltavelValores

Imports clsBuscarNDC
Imports clsImprimirNotaDeCredito

Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCapturaDeAbonos
	Inherits System.Windows.Forms.UserControl

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' WithEvents lets Handles clauses bind to these controls' events, and Friend exposes them to
	''' the rest of the assembly.
	''' </summary>
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents pbDocumentos As System.Windows.Forms.PictureBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents btnLeerCEP As System.Windows.Forms.Button
	Friend WithEvents btnSPEI As System.Windows.Forms.Button
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents tbBancarizado As System.Windows.Forms.TextBox
	Friend WithEvents pbBELTAVEL As System.Windows.Forms.PictureBox
	Friend WithEvents lblFechaYHoraDePago As System.Windows.Forms.Label
	Friend WithEvents dtpHoraDePago As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtpFechaDePago As System.Windows.Forms.DateTimePicker
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents gbTotalAPagar As System.Windows.Forms.GroupBox
	Friend WithEvents tbTotalAPagarMN As System.Windows.Forms.TextBox
	Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
	Friend WithEvents tbTotalAPagar As System.Windows.Forms.TextBox
	Friend WithEvents btnRegistrar As System.Windows.Forms.Button
	Friend WithEvents gbCambio As System.Windows.Forms.GroupBox
	Friend WithEvents tbCambio As System.Windows.Forms.TextBox
	Friend WithEvents gbTotalDelPago As System.Windows.Forms.GroupBox
	Friend WithEvents tbTotalDelPago As System.Windows.Forms.TextBox
	Friend WithEvents tbTotalDelPagoMN As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label

	''' <summary>
	''' Subscribers attach through Handles or AddHandler. The delegate type fixes the handler
	''' signature.
	''' </summary>
	Public Event SalirDeAbonos As SalirDeAbonosEventHandler
	''' <summary>
	''' These are late-bound Object fields, so they can hold any value, including Nothing, until
	''' assigned.
	''' </summary>
	Private pRFC, pRegimen As Object
	Private pAbonosAPagar(,) As Object
	Private pIVIG, pFVIG As Object
	''' <summary>
	''' As Date value types, these two start at Date.MinValue rather than Nothing until assigned.
	''' Their names pair them with dtpFechaDePago and dtpHoraDePago.
	''' </summary>
	Private pFechaDePago As Date
	Private pHoraDePago As Date
	Private pMetodoDePago As Object
	Private pFormaDePago As Object
	Private pNotasDeCredito(,) As Object
	Private pDocumentos(,) As Object
	''' <summary>
	''' Both strings are Nothing until assigned.
	''' </summary>
	Private PatronCO As String
	Private PatronCB As String
	Private FechaOperacion, HoraOperacion, ClaveSPEI As Object
	''' <summary>
	''' These names match columns 13 to 16 of the gd_ and ad_ layouts (TipoCadPago, CertPago,
	''' CadPago, SelloPago).
	''' </summary>
	Private TipoCadPago, CertPago, CadPago, SelloPago As Object
	''' <summary>
	''' The E-prefixed group and the R-prefixed group below use the same five suffixes, Banco,
	''' Nombre, TipoCuenta, Cuenta and RFC, giving two parallel sets of account fields.
	''' </summary>
	Private EBanco, ENombre, ETipoCuenta, ECuenta, ERFC As Object
	Private RBanco, RNombre, RTipoCuenta, RCuenta, RRFC As Object
	Private RConcepto, RIVA, RMontoPago As Object
	''' <summary>
	''' From index 8 to 23, each amount is followed by its MN counterpart at the next index. For
	''' example, Abono is 8 and AbonoMN is 9, and Saldo is 22 and SaldoMN is 23.
	''' </summary>
	Private Const ga_IdCompraE As Integer = 0
	Private Const ga_IdAbonoE As Integer = 1
	Private Const ga_FechaDeCobro As Integer = 2
	Private Const ga_TotalACobrar As Integer = 3
	Private Const ga_TotalACobrarMN As Integer = 4
	Private Const ga_MonedaCompra As Integer = 5
	Private Const ga_TipoCambio As Integer = 6
	Private Const ga_DiasVencidos As Integer = 7
	Private Const ga_Abono As Integer = 8
	Private Const ga_AbonoMN As Integer = 9
	Private Const ga_Interes As Integer = 10
	Private Const ga_InteresMN As Integer = 11
	Private Const ga_InteresMoratorio As Integer = 12
	Private Const ga_InteresMoratorioMN As Integer = 13
	Private Const ga_GastosCobranza As Integer = 14
	Private Const ga_GastosCobranzaMN As Integer = 15
	Private Const ga_BonificacionI As Integer = 16
	Private Const ga_BonificacionIMN As Integer = 17
	Private Const ga_BonificacionIM As Integer = 18
	Private Const ga_BonificacionIMMN As Integer = 19
	Private Const ga_BonificacionGC As Integer = 20
	Private Const ga_BonificacionGCMN As Integer = 21
	Private Const ga_Saldo As Integer = 22
	Private Const ga_SaldoMN As Integer = 23
	Private Const ga_Seleccionado As Integer = 24
	Private Const ga_Diferencia As Integer = 25
	Private Const ga_ColorOriginal As Integer = 26
	''' <summary>
	''' This is a column count, not an index: the last slot is 26. Because VB array bounds are
	''' inclusive, a dimension declared with upper bound ga_Columnas - 1 holds exactly slots 0 to
	''' 26.
	''' </summary>
	Private Const ga_Columnas As Integer = 27

	''' <summary>
	''' This layout shares positions 0 to 11 with the andc_ block. The two differ only at 12, Borrar
	''' here versus Utilizado there. Both report 13 columns.
	''' </summary>
	Private Const gndc_IdNDCE As Integer = 0
	Private Const gndc_NotaDeCredito As Integer = 1
	Private Const gndc_Fecha As Integer = 2
	Private Const gndc_Cliente As Integer = 3
	Private Const gndc_FormaDePago As Integer = 4
	Private Const gndc_Valor As Integer = 5
	Private Const gndc_ValorMN As Integer = 6
	Private Const gndc_Moneda As Integer = 7
	Private Const gndc_TipoDeCambio As Integer = 8
	Private Const gndc_UUID As Integer = 9
	Private Const gndc_ImporteUtilizado As Integer = 10
	Private Const gndc_Sobrante As Integer = 11
	Private Const gndc_Borrar As Integer = 12
	Private Const gndc_Columnas As Integer = 13

	''' <summary>
	''' Campos plays the same counting role here that Columnas plays in the gndc_ block.
	''' </summary>
	Private Const andc_IdNDCE As Integer = 0
	Private Const andc_NotaDeCredito As Integer = 1
	Private Const andc_Fecha As Integer = 2
	Private Const andc_Cliente As Integer = 3
	Private Const andc_FormaDePago As Integer = 4
	Private Const andc_Valor As Integer = 5
	Private Const andc_ValorMN As Integer = 6
	Private Const andc_Moneda As Integer = 7
	Private Const andc_TipoDeCambio As Integer = 8
	Private Const andc_UUID As Integer = 9
	Private Const andc_ImporteUtilizado As Integer = 10
	Private Const andc_Sobrante As Integer = 11
	Private Const andc_Utilizado As Integer = 12
	Private Const andc_Campos As Integer = 13

	''' <summary>
	''' These constants are Public, so code outside the control can index with them. The gd_ and ad_
	''' blocks agree on positions 0 to 16 and differ only at 17, Borrar versus Utilizado.
	''' </summary>
	Public Const gd_FechaPago As Integer = 0
	Public Const gd_FormaPagoP As Integer = 1
	Public Const gd_DescripcionFDP As Integer = 2
	Public Const gd_MonedaP As Integer = 3
	Public Const gd_TipoCambioP As Integer = 4
	Public Const gd_Monto As Integer = 5
	Public Const gd_MontoMN As Integer = 6
	Public Const gd_NumOperacion As Integer = 7
	Public Const gd_RFCEmisorCtaOrd As Integer = 8
	Public Const gd_NomBancoOrdExt As Integer = 9
	Public Const gd_CtaOrdenante As Integer = 10
	Public Const gd_RFCEmisorCtaBen As Integer = 11
	Public Const gd_CtaBeneficiario As Integer = 12
	Public Const gd_TipoCadPago As Integer = 13
	Public Const gd_CertPago As Integer = 14
	Public Const gd_CadPago As Integer = 15
	Public Const gd_SelloPago As Integer = 16
	Public Const gd_Borrar As Integer = 17
	Public Const gd_Columnas As Integer = 18

	''' <summary>
	''' Index 17 here is Utilizado, and ad_Campos gives 18 slots, from 0 to 17.
	''' </summary>
	Public Const ad_FechaPago As Integer = 0
	Public Const ad_FormaPagoP As Integer = 1
	Public Const ad_DescripcionFDP As Integer = 2
	Public Const ad_MonedaP As Integer = 3
	Public Const ad_TipoCambioP As Integer = 4
	Public Const ad_Monto As Integer = 5
	Public Const ad_MontoMN As Integer = 6
	Public Const ad_NumOperacion As Integer = 7
	Public Const ad_RFCEmisorCtaOrd As Integer = 8
	Public Const ad_NomBancoOrdExt As Integer = 9
	Public Const ad_CtaOrdenante As Integer = 10
	Public Const ad_RFCEmisorCtaBen As Integer = 11
	Public Const ad_CtaBeneficiario As Integer = 12
	Public Const ad_TipoCadPago As Integer = 13
	Public Const ad_CertPago As Integer = 14
	Public Const ad_CadPago As Integer = 15
	Public Const ad_SelloPago As Integer = 16
	Public Const ad_Utilizado As Integer = 17
	Public Const ad_Campos As Integer = 18

End Class
