''' <summary>
''' Shared .NET format patterns keep amounts, dates and times displayed identically.
''' </summary>
Module mdlDefinicionesGlobales
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' Always three decimals: 1234.5 gives 1,234.500 with comma grouping.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
End Module
