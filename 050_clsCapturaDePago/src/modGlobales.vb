Imports System.Data
Imports System.Data.SqlClient
Imports clsCapturaDePago.frmCapturaDePagos
Imports clsCapturaDePago.frmCapturaDeAbonos
Imports clsCapturaDePago.frmCapturaDePagosPOS
Imports System.Data.DataTableExtensions
Imports clsProcGenerales
Imports clsAVI7N

''' <summary>
''' Holds the module-wide state and constants shared by the three capture forms; the form fields
''' start as Nothing and CerrarPorEscape starts as False.
''' </summary>
Module mdlDefinicionesGlobales
    Public frmCapPag As frmCapturaDePagos
    Public frmCapAbo As frmCapturaDeAbonos
    Public frmCapPagPOS As frmCapturaDePagosPOS
    Public CerrarPorEscape As Boolean = False

    ''' <summary>
    ''' Matches what MascaraMoneda gives for zero, so a formatted total can be compared against it
    ''' directly.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"

    ''' <summary>
    ''' Three decimals for quantities, e.g. 1234.5 formats as "1,234.500".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Always shows two decimals and up to four, e.g. 1.5 gives "1.50" and 1.23456 gives "1.2346";
    ''' MascaraMonedaSS6D extends this to six.
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"        'Perfecto para Access
    ''' <summary>
    ''' HH is the 24-hour clock, so 2:05:09 pm shows as "14:05:09".
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    Public Const MascaraPuntos As String = "###,###,###,##0.00"

    ''' <summary>
    ''' The six tab indexes run 0 to 5 without gaps, one per payment kind.
    ''' </summary>
    Public Const tab_ImporteMN As Integer = 0
    Public Const tab_ImporteEnVales As Integer = 1
    Public Const tab_NotasDeCredito As Integer = 2
    Public Const tab_OtrasFormasDePago As Integer = 3
    Public Const tab_CreditoLocal As Integer = 4
    Public Const tab_ACT As Integer = 5

    ''' <summary>
    ''' A jagged array of 501 slots (0 to 500); each slot is a two-dimensional Object array that
    ''' stays Nothing until assigned.
    ''' </summary>
    Public cArrReceptor(500)(,) As Object
    ''' <summary>
    ''' These service objects are created once when the module is first used and are shared by every
    ''' form, so state they hold carries across captures.
    ''' </summary>
    Public oMantAlmacenes As New clsMantAlmacenes()
    Public oMantProveedores As New clsMantProveedores()
    Public oMantNDC As New clsMantNotasDeCredito()
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales()
    Public oConsTCP As New clsConsTpoCadenaPago()

    Public ImpNDC As New clsImprimirNotaDeCredito.clsImprimirNotaDeCredito()

End Module

Module mdlProcesosGlobales

    ''' <summary>
    ''' Only adds columns, so the caller must pass an existing table; a Nothing table raises
    ''' NullReferenceException and a second call on the same table raises DuplicateNameException.
    ''' </summary>
    Public Sub DefinirTablaNotasDeCredito(ByRef dtNDC As DataTable)
        dtNDC.Columns.Add("IdNDCE", GetType(Integer))
        dtNDC.Columns.Add("NotaDeCredito", GetType(Integer))
        dtNDC.Columns.Add("FechaNDC", GetType(DateTime))
        dtNDC.Columns.Add("Cliente", GetType(Integer))
        dtNDC.Columns.Add("ClienteNombre", GetType(String))
        dtNDC.Columns.Add("IdVentaEO", GetType(Integer))
        dtNDC.Columns.Add("FormaDePago", GetType(String))           '01, 02, y en un momento 03
        dtNDC.Columns.Add("Moneda", GetType(String))      'MXN, USD
        dtNDC.Columns.Add("TipoCambio", GetType(Decimal))
        ' Each amount is stored twice, in the note's own currency and in its MN counterpart, so
        ' Valor, Utilizado and Sobrante each pair with an MN column.
        dtNDC.Columns.Add("Valor", GetType(Decimal))             'Original  
        dtNDC.Columns.Add("ValorMN", GetType(Decimal))             'Original
        dtNDC.Columns.Add("Descripcion", GetType(String))
        dtNDC.Columns.Add("UUID", GetType(String))
        dtNDC.Columns.Add("Utilizado", GetType(Decimal))             'Original                                     
        dtNDC.Columns.Add("UtilizadoMN", GetType(Decimal))             'Original
        dtNDC.Columns.Add("Sobrante", GetType(Decimal))             'Original
        dtNDC.Columns.Add("SobranteMN", GetType(Decimal))             'Original
    End Sub

    ''' <summary>
    ''' Same rules as DefinirTablaNotasDeCredito: pass a fresh, existing table and call once.
    ''' </summary>
    Public Sub DefinirTablaDocumentos(ByRef dtDOC As DataTable)
        dtDOC.Columns.Add("FechaPago", GetType(DateTime))
        dtDOC.Columns.Add("FormaDePago", GetType(String))       '01 = Efectivo, 02 = Cheque, 04 = Tarjeta de Cred??
        dtDOC.Columns.Add("FDPDescripcion", GetType(String))
        dtDOC.Columns.Add("Moneda", GetType(String))      'MXN, USD
        dtDOC.Columns.Add("TipoCambio", GetType(Decimal))
        dtDOC.Columns.Add("Monto", GetType(Decimal))
        dtDOC.Columns.Add("MontoMN", GetType(Decimal))
        dtDOC.Columns.Add("NumOperacion", GetType(String))
        dtDOC.Columns.Add("RFCEmisorCtaOrd", GetType(String))
        dtDOC.Columns.Add("NomBancoOrdExt", GetType(String))
        dtDOC.Columns.Add("CtaOrdenante", GetType(String))
        dtDOC.Columns.Add("RFCEmisorCtaBen", GetType(String))
        dtDOC.Columns.Add("CtaBeneficiario", GetType(String))
        dtDOC.Columns.Add("TipoCadPago", GetType(String))         'Campo referente al Complemento de Pago
        dtDOC.Columns.Add("CertPago", GetType(String))         'Campo referente al Complemento de Pago
        dtDOC.Columns.Add("CadPago", GetType(String))         'Campo referente al Complemento de Pago
        dtDOC.Columns.Add("SelloPago", GetType(String))         'Campo referente al Complemento de Pago

        ' The leftover again comes as a pair, in the payment currency and in MN, alongside Monto
        ' and MontoMN.
        dtDOC.Columns.Add("Sobrante", GetType(Decimal)) 'Original
        dtDOC.Columns.Add("SobranteMN", GetType(Decimal)) 'Original
    End Sub


End Module
