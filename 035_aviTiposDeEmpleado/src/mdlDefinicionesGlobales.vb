Option Explicit On
Option Strict On

Module mdlDefinicionesGlobales
#Region "Definiciones"

#Region "Formatos y mascaras de captura"

    ''' <summary>
    ''' Same text that MascaraMoneda gives for zero when the culture's decimal symbol is a period.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' A 0 digit always shows and a # digit only when needed, so 1234.5 becomes 1,234.500 with the
    ''' culture's separators.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Putting the year first makes these dates sort correctly as plain text.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    ''' <summary>
    ''' Shows two to six decimals: 1.5 gives 1.50 and 1.2345678 gives 1.234568.
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    Public Const MascaraEnteros As String = "###,###,###,##0"

#End Region

#Region "Definiciones de estados"

    ' Constantes de estatos:

    Public Const EnEspera As Integer = 0
    ''' <summary>
    ''' Each state needs its own value, since one Integer holds the current state.
    ''' </summary>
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
