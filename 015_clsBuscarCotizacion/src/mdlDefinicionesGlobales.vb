''' <summary>
''' Shared display formats use .NET custom numeric patterns, where "0" always prints a digit, "#"
''' prints one only when needed and "," groups thousands, so 1234.5 shows as "$1,234.50" with
''' MascaraMoneda and "1,234.500" with MascaraCantidad. CeroPesos matches what MascaraMoneda gives
''' for zero. The date and time masks give a fixed year-month-day order and a 24-hour clock.
''' </summary>
Module mdlDefinicionesGlobales
#Region " Variables globales públicas "

    ''' <summary>
    ''' Muestra cero pesos.
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"

    ''' <summary>
    ''' Mascara para los campos numericos de tipo cantidad.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"

    ''' <summary>
    ''' Mascara para los campos numericos de tipo moneda.
    ''' </summary>
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"

    ''' <summary>
    ''' Mascara para los campos numericos de tipo fecha que se van a
    ''' insertar o comparar en una consulta de bases de datos.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Mascara para los campos numericos de tipo hora que se van a
    ''' insertar o comparar en una consulta de bases de datos.
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' Mascara para los campos numericos de puntos.
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00"

#End Region
End Module
