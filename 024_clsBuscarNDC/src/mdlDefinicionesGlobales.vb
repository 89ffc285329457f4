''' <summary>
''' SinSeleccion is the first member, so an unassigned status variable defaults to it.
''' </summary>
Public Enum SeleccionTerminadaEstatus
    SinSeleccion
    SeleccionRealizada
End Enum
Module mdlDefinicionesGlobales
    '********************************************
    '                DEFINICIONES
    '********************************************
    Public Const CeroPesos As String = "$0.00"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    ''' <summary>
    ''' The trailing "##" adds up to two more decimals only when they are nonzero: 1234.5 gives
    ''' "$1,234.50", while 1234.5678 gives "$1,234.5678".
    ''' </summary>
    Public Const MascaraMonedaCS4D As String = "$###,###,###,##0.00##"
    Public Const MascaraMonedaCS6D As String = "$###,###,###,##0.00####"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    ''' <summary>
    ''' HH is the 24-hour clock and mm is minutes, unlike MM for months in the date masks.
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    Public Const MascaraEnteros As String = "###,###,###,##0"
End Module
