Option Strict Off
Option Explicit On

Module mdlDefinicionesGlobales
    ''' <summary>
    ''' Zero amounts with and without the leading dollar sign. The SS names mark the variants
    ''' without it.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"
    Public Const CeroPesosSS As String = "0.00"

    Public Const CeroCantidad As String = "0.000"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' Shows whole numbers only, so 1234.6 displays as 1,235.
    ''' </summary>
    Public Const MascaraCantidadE As String = "###,###,###,##0"

    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' "0.00##" always shows two decimals and allows up to four, so 1234.5 displays as 1,234.50 and
    ''' 1.23456 as 1.2346.
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
End Module
