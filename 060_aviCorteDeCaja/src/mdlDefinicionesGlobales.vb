Option Explicit On
Option Strict On

Module mdlDefinicionesGlobales
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' Leading "#" digits are dropped and the last "0" keeps one digit, so 1234567 shows as
    ''' "1,234,567" and 0 as "0".
    ''' </summary>
    Public Const MascaraEnteros As String = "###,###,###,##0"
    ''' <summary>
    ''' Always three decimals: 2.5 shows as "2.500".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##" ' Cuatro decimales que son retirados si terminan en cero

    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDDMMAAAA As String = "ddMMyyyy"
    ''' <summary>
    ''' "HH" gives a 24-hour clock, 00 to 23.
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
End Module
