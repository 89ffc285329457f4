Module mdlDefinicionesGlobales

    ''' <summary>
    ''' Literal text for a zero amount. It matches what MascaraMoneda produces for zero only where
    ''' the culture uses a dot for decimals.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"
    ' CONSTANTES GLOBALES
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' The dollar sign is literal text, the commas group thousands and the trailing zeros force two
    ''' decimals, so 1234.5 gives "$1,234.50" with the culture's separators.
    ''' </summary>
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    ''' <summary>
    ''' Same layout as MascaraMoneda, without the sign.
    ''' </summary>
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Uppercase MM means month, because lowercase mm would give minutes.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    ' yyyy-mm-dd
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    ' dd-mm-yyyy
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    ''' <summary>
    ''' Keeps two to six decimals, so 1234.5 gives "1,234.50" and 0.1234567 rounds to "0.123457".
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    Public Const MascaraEnteros As String = "###,###,###,##0"
    ' 0:      EnEspera            1:      BuscandoRegistro    2:      AgregandoRegistro
    ' 3:      ModificandoRegistro 4:      BorrandoRegistro    5.      CapturandoCodigoDelProducto
    ' 6:      CopiandoRegistro    7:      MultiplicandoRegistro 8:    ConsultandoRegistro
    ' MODOS DE TRABAJO
    Public Const EnEspera As Integer = 0
    ''' <summary>
    ''' The modes are distinct integers from 0 to 8, so one Integer can hold exactly one of them.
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
