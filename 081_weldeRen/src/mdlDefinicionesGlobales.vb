Module mdlDefinicionesGlobales
    Public Const CeroPesos = "$0.00"
    ''' <summary>
    ''' The zero before the decimal point keeps a leading digit, so 0.5 formats as "0.500" and
    ''' 1234.5 as "1,234.500".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' The "$" is a literal prefix, so 12.5 gives "$12.50".
    ''' </summary>
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    Public Const MascaraPuntos As String = "###,###,###,##0.00"
    Public Const MascaraEnteros As String = "###,###,###,##0"

    ''' <summary>
    ''' The editing states are distinct integers 0 through 8; EnEspera matches an Integer's default
    ''' value.
    ''' </summary>
    Public Const EnEspera = 0
    Public Const BuscandoRegistro = 1
    Public Const AgregandoRegistro = 2
    Public Const ModificandoRegistro = 3
    Public Const BorrandoRegistro = 4
    Public Const CapturandoCodigoDelProducto = 5
    Public Const CopiandoRegistro = 6
    Public Const ConsultandoRegistro = 7
    Public Const MultiplicandoRegistro = 8
End Module
