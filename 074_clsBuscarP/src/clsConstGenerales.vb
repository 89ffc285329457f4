''' <summary>
''' Backed by Integer, so a field of this type defaults to SinSeleccion (0) until it is set.
''' </summary>
Public Enum SeleccionTerminadaEstatus As Integer
    SinSeleccion = 0
    SeleccionRealizada = 1
End Enum

Module mdlDefinicionesGlobales


#Region "Constantes Para Mascaras"
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' Always three decimals and at least one integer digit, so 1234.5 formats as 1,234.500.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"       'AAAA-MM-DD
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"       'DD-MM-AAAA
    Public Const MascaraHoraHMS As String = "HH:mm:ss"    'HH:mm:ss
    ''' <summary>
    ''' Shows two decimals plus up to four more only when nonzero: 1.5 gives 1.50.
    ''' </summary>
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    Public Const MascaraEnteros As String = "###,###,###,##0"

#End Region

End Module
