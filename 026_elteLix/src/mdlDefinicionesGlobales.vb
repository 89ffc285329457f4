Module mdlDefinicionesGlobales
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' Always three decimals and at least one integer digit, so 1234.5 shows as 1,234.500 where the
    ''' culture groups with commas.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' The $ is a literal, so 0.5 shows as $0.50.
    ''' </summary>
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Year first, so these strings sort as text in date order.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    ''' <summary>
    ''' Two decimals are required and four more are optional, so 1.5 shows as 1.50 and 1.123456
    ''' keeps all its digits.
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    ''' <summary>
    ''' No decimals, so 1234.6 rounds to 1,235.
    ''' </summary>
    Public Const MascaraEnteros As String = "###,###,###,##0"

    ' Modos de operación del frmPrincipal
    Public Const EnEspera As Integer = 0
    ''' <summary>
    ''' Each mode needs its own distinct value.
    ''' </summary>
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const CapturandoCodigoDelProducto As Integer = 5
    Public Const CopiandoRegistro As Integer = 6
    Public Const MultiplicandoRegistro As Integer = 7
    Public Const ConsultandoRegistro As Integer = 8

End Module
