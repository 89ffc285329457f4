Module mdlDefinicionesGlobales
    Public Const CeroPesos As String = "$0.00"
    Public Const CeroPesosSS As String = "0.00"
    Public Const CeroCantidad As String = "0.000"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraCantidadE As String = "###,###,###,##0"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Always shows two decimals and up to two more, rounding past four: 1234.5 formats as 1,234.50
    ''' and 1.23456 as 1.2346.
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    ''' <summary>
    ''' HH gives a 24-hour clock, so 3 PM formats as 15:00:00.
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
End Module
