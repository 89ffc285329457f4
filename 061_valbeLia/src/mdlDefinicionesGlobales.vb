''' <summary>
''' Holds shared .NET format strings for money, quantities, points, dates and times, and distinct
''' integer codes for a record screen's states.
''' </summary>
Module mdlDefinicionesGlobales

#Region " Definiciones del Sistema "

#Region " Constantes "

    '' Mascaras de Campos

    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' The trailing zeros force three decimals, so 1234.5 shows as 1,234.500.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Always keeps two decimals and shows up to four, so 2.5 shows as 2.50 and 2.123456 as 2.1235.
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraPuntos As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaAMDD As String = "yyyy/MM/dd"
    ''' <summary>
    ''' HH is the 24-hour clock, so 13:05:00 shows as 13:05:00.
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' The codes 0 to 8 are all distinct, so a new state needs an unused value.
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
