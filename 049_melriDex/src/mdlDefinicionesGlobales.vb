Module mdlDefinicionesGlobales

    ''' <summary>
    ''' Matches what MascaraMoneda gives for zero when the culture's decimal separator is a period.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"

    ''' <summary>
    ''' Always three decimals with thousands grouping, so 1234.5 shows as "1,234.500" under a
    ''' comma-and-period culture.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    ''' <summary>
    ''' Same pattern as MascaraMoneda without the dollar sign.
    ''' </summary>
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    ''' <summary>
    ''' Two to six decimals: 2.5 shows as "2.50", 1.1234567 as "1.123457".
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    Public Const MascaraEnteros As String = "###,###,###,##0"

    '****************************************************************************************
    'Estados del registro
    '****************************************************************************************
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    ''' <summary>
    ''' Value 7 leaves 5 and 6 unused among these codes.
    ''' </summary>
    Public Const ConsultandoRegistro As Integer = 7

End Module
