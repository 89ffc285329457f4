Module mdlDefinicionesGlobales

    '*******************
    '** DECLARACIONES **
    '*******************


    ' Constantes

    Public Const CeroPesos As String = "$0.00"

    ''' <summary>
    ''' Forces three decimals, so 1234.5 formats as 1,234.500.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' The $ is copied literally, so 1234.5 gives $1,234.50.
    ''' </summary>
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    ''' <summary>
    ''' HH gives 24-hour time.
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' Same as the money mask, without the $ sign.
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00"

End Module
