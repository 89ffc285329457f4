Imports System.Data
Imports System.Data.SqlClient
Imports clsCapturaDePago.frmCapturaDePagos
Imports clsCapturaDePago.frmCapturaDeAbonos
Imports clsCapturaDePago.frmCapturaDePagosPOS
Imports System.Data.DataTableExtensions
Imports clsProcGenerales
Imports clsAVI7N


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
