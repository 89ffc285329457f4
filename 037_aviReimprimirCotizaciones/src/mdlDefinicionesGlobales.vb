Module mdlDefinicionesGlobales

#Region "CONSTANTES"
#Region "FORMATOS Y MASCARAS"
    ''' <summary>
    ''' Matches what MascaraMoneda produces for zero when the culture's decimal separator is a
    ''' period.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' Always shows three decimals, so 1234.5 becomes "1,234.500".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Keeps at least two and at most four decimals, so 1.5 becomes "1.50" and 1.23456 becomes
    ''' "1.2346".
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraPuntos As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaAMDD As String = "yyyy/MM/dd"
    ''' <summary>
    ''' "HH" is a 24-hour clock, so 14:05:09 shows as "14:05:09".
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
#End Region
#Region "ESTADOS"
    ''' <summary>
    ''' Each screen state needs a distinct value.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const CapturandoCodigoDelProducto As Integer = 5
    Public Const CopiandoRegistro As Integer = 6
    Public Const MultiplicandoRegistro As Integer = 7
    Public Const ConsultandoRegistro As Integer = 8
#End Region

#End Region

End Module
