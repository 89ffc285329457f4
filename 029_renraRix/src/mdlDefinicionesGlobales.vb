''' <summary>
''' Public module members are usable across the namespace without qualification.
''' </summary>
Module mdlDefinicionesGlobales

    #Region " Constantes "

    ''' <summary>
    ''' Matches MascaraMoneda applied to zero.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"

    ''' <summary>
    ''' In these masks, "0" forces a digit and "#" is optional, so MascaraCantidad turns 1234.5 into
    ''' "1,234.500".
    ''' </summary>
    Public Const MascaraPorcentaje As String = "###,###,###,##0.000000"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraCantidad0D As String = "###,###,###,##0"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraMoneda6D As String = "###,###,###,##0.00####"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' Record-state codes are distinct integers from 0 to 7, with EnEspera as 0.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const PagandoRegistro As Integer = 5
    Public Const ActualizandoRegistro As Integer = 6
    Public Const ConsultandoRegistro As Integer = 7

    #End Region

End Module
