Module mdlDefinicionesGlobales
    '---------------------------------------------------------------------------------------- mdlDefinicionesGlobales --
    Public Const CeroPesos = "$0.00"
    ''' <summary>
    ''' Always shows three decimals, so 2 formats as "2.000" and 1234.5 as "1,234.500".
    ''' </summary>
    Public Const MascaraCantidad = "###,###,###,##0.000"
    ''' <summary>
    ''' Outside a quoted literal, the "$" is copied as written rather than taken from the culture's
    ''' currency symbol.
    ''' </summary>
    Public Const MascaraMoneda = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS = "###,###,###,##0.00"
    ''' <summary>
    ''' Shows two to four decimals: 1.5 gives "1.50" and 1.23456 rounds to "1.2346".
    ''' </summary>
    Public Const MascaraMonedaSS4D = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D = "###,###,###,##0.00####"
    Public Const MascaraPuntos = "###,###,###,##0.00"
    Public Const MascaraFechaAMD = "yyyy-MM-dd"
    Public Const MascaraFechaAMDD = "yyyy/MM/dd"
    ''' <summary>
    ''' "HH" is a 24-hour clock, so 13:05:00 prints as "13:05:00".
    ''' </summary>
    Public Const MascaraHoraHMS = "HH:mm:ss"

    '--> Acciones en las formas...
    Public Const EnEspera = 0
    Public Const BuscandoRegistro = 1
    Public Const AgregandoRegistro = 2
    Public Const ModificandoRegistro = 3
    Public Const BorrandoRegistro = 4
    Public Const CapturandoCodigoDelProducto = 5
    Public Const CopiandoRegistro = 6
    Public Const MultiplicandoRegistro = 7
    Public Const ConsultandoRegistro = 8
End Module
