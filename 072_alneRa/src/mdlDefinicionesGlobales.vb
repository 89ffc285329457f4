''' <summary>
''' Holds program-wide constants: custom .NET format strings for amounts, money, dates and times;
''' integer codes for the screen's working state; and zero-based positions of the exchange-rate
''' grid's columns, ending with their count.
''' </summary>
Module mdlDefinicionesGlobales
    Public Const CeroPesos As String = "$0.00"

    '===== DATOS FLOTANTES ====================================================
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' The "$" is a literal prefix, and the format always shows two decimals, so 1234.5 formats as
    ''' "$1,234.50".
    ''' </summary>
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Keeps two to four decimals: 1.5 gives "1.50", and 1.23456 rounds to "1.2346".
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraPuntos As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"             'fecha año,mes,dia
    Public Const MascaraFechaDMA As String = "dd/MM/yyyy"            'fecha dia,mes,año
    Public Const MascaraHoraHMS As String = "HH:mm:ss"             'Hora horas - minutos - segundos

    '===== DEFINICION DE ESTADOS DE LA APLICACION =============================
    Public Const EnEspera As Integer = 0
    ''' <summary>
    ''' Each state needs its own value, since code can tell states apart only by this number.
    ''' </summary>
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4

    '===== DEFINICION DE CONSTANTES PARA EL ACCESO A CADA CAMPO DEL RECORDSET (tdc_...) ======
    Public Const tdc_Moneda As Integer = 0
    Public Const tdc_Fecha As Integer = 1
    Public Const tdc_Hora As Integer = 2
    Public Const tdc_ValorDeCompra As Integer = 3
    Public Const tdc_ValorDeVenta As Integer = 4
    Public Const tdc_ValorPromedio As Integer = 5
    Public Const tdc_UsarVC As Integer = 6
    Public Const tdc_UsarVV As Integer = 7
    Public Const tdc_UsarVP As Integer = 8
    Public Const tdc_Borrar As Integer = 9
    ''' <summary>
    ''' Is a count, one past the last index tdc_Borrar (9).
    ''' </summary>
    Public Const tdc_Columnas As Integer = 10
End Module
