Module mdlDefinicionesGlobales

    ''' <summary>
    ''' Shared display masks for money, quantities, percentages, dates and times. MascaraMoneda and
    ''' MascaraMonedaCS hold the same pattern, while MascaraMonedaSS omits the sign.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"
    Public Const MascaraPorcentaje As String = "###,###,###,##0.000000"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraCantidad0D As String = "###,###,###,##0"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"

    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' Operation mode codes shared by the program. Codes 5 and 6 appear only here, because
    ''' ucTipoDeMerma keeps its own private copies of the others with equal values.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const PagandoRegistro As Integer = 5
    Public Const ActualizandoRegistro As Integer = 6
    Public Const ConsultandoRegistro As Integer = 7

End Module
