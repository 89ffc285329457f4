' Declares, in one part of the partial user control class, groups of integer index constants, each
' numbered consecutively from zero and closed by a constant whose value equals the number of
' indices before it. Other parts of the class can refer to a position by name instead of by a
' literal number. Two pairs of groups share their leading layout: gndc_ and andc_ agree on
' positions 0 through 15, and gd_ and ad_ agree on 0 through 16. Only the gd_ and ad_ groups are
' Public, so code outside the class can also use them.
Imports clsAVI7N.N7CadenasDeTexto
Imports clsProcGenerales.ProcedimientosGenerales.clsLog
Imports clsProcGenerales.ProcedimientosGenerales
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms

    Private Const ga_IdVentaE As Integer = 0
    ''' <summary>
    ''' Positions run without gaps, so inserting a new index in the middle means shifting every
    ''' later one and raising ga_Columnas by one.
    ''' </summary>
    Private Const ga_IdAbonoE As Integer = 1
    Private Const ga_FechaDeCobro As Integer = 2
    Private Const ga_TotalACobrar As Integer = 3
    Private Const ga_TotalACobrarMN As Integer = 4
    Private Const ga_MonedaVenta As Integer = 5
    Private Const ga_TipoCambio As Integer = 6
    Private Const ga_DiasVencidos As Integer = 7
    ''' <summary>
    ''' From here to ga_SaldoMN each amount is directly followed by its MN counterpart, so the MN
    ''' index is the amount index plus one, e.g. Abono 8 and AbonoMN 9, Saldo 22 and SaldoMN 23.
    ''' </summary>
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
    ''' Equals 27, one more than the last index, ga_ColorOriginal at 26.
    ''' </summary>
    Private Const ga_Columnas As Integer = 27

    Private Const gndc_IdNDCE As Integer = 0
    Private Const gndc_NotaDeCredito As Integer = 1
    Private Const gndc_FechaNDC As Integer = 2
    Private Const gndc_Cliente As Integer = 3
    Private Const gndc_ClienteNombre As Integer = 4
    Private Const gndc_IdVentaEO As Integer = 5
    Private Const gndc_FormaDePago As Integer = 6
    Private Const gndc_Moneda As Integer = 7
    Private Const gndc_TipoCambio As Integer = 8
    Private Const gndc_Valor As Integer = 9
    Private Const gndc_ValorMN As Integer = 10
    Private Const gndc_Descripcion As Integer = 11
    Private Const gndc_UUID As Integer = 12
    Private Const gndc_Utilizado As Integer = 13
    Private Const gndc_UtilizadoMN As Integer = 14
    Private Const gndc_NotaPorSobrante As Integer = 15
    ''' <summary>
    ''' Borrar is the one entry this group has beyond the andc_ layout, and its value of 16 is the
    ''' same as andc_Campos.
    ''' </summary>
    Private Const gndc_Borrar As Integer = 16
    ''' <summary>
    ''' 17 entries, one more than andc_Campos because of gndc_Borrar.
    ''' </summary>
    Private Const gndc_Columnas As Integer = 17

    ''' <summary>
    ''' Same names and values as the gndc_ group for positions 0 to 15, so gndc_Valor and andc_Valor
    ''' are both 9.
    ''' </summary>
    Private Const andc_IdNDCE As Integer = 0
    Private Const andc_NotaDeCredito As Integer = 1
    Private Const andc_FechaNDC As Integer = 2
    Private Const andc_Cliente As Integer = 3
    Private Const andc_ClienteNombre As Integer = 4
    Private Const andc_IdVentaEO As Integer = 5
    Private Const andc_FormaDePago As Integer = 6
    Private Const andc_Moneda As Integer = 7
    Private Const andc_TipoCambio As Integer = 8
    Private Const andc_Valor As Integer = 9
    Private Const andc_ValorMN As Integer = 10
    Private Const andc_Descripcion As Integer = 11
    Private Const andc_UUID As Integer = 12
    Private Const andc_Utilizado As Integer = 13
    Private Const andc_UtilizadoMN As Integer = 14
    Private Const andc_NotaPorSobrante As Integer = 15
    ''' <summary>
    ''' 16, because this group has no Borrar entry.
    ''' </summary>
    Private Const andc_Campos As Integer = 16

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
    ''' <summary>
    ''' Position 17 means Borrar here but ad_Utilizado in the ad_ group, so entries at 17 and above
    ''' do not line up between the two layouts.
    ''' </summary>
    Public Const gd_Borrar As Integer = 17
    Public Const gd_Columnas As Integer = 18

    ''' <summary>
    ''' Identical to gd_ for positions 0 through 16, from ad_FechaPago to ad_SelloPago.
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
    ''' <summary>
    ''' The two Utilizado positions, 17 and 18, take the place that gd_Borrar holds in the other
    ''' group, which makes ad_Campos 19 against gd_Columnas 18.
    ''' </summary>
    Public Const ad_Utilizado As Integer = 17
    Public Const ad_UtilizadoMN As Integer = 18
    Public Const ad_Campos As Integer = 19

    ''' <summary>
    ''' Smallest group, with three indices from 0 to 2 and gp_Columnas equal to 3.
    ''' </summary>
    Private Const gp_Pago As Integer = 0
    Private Const gp_Fecha As Integer = 1
    Private Const gp_Valor As Integer = 2
    Private Const gp_Columnas As Integer = 3

End Class
