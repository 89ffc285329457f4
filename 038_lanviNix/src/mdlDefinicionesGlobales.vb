''' <summary>
''' Defines shared number, date and time format strings, plus integer codes 0 to 8 that name
''' record-handling modes such as searching, adding, editing and deleting.
''' </summary>
Module mdlDefinicionesGlobales
    Public Const CeroPesos = "$0.00"
    Public Const MascaraCantidad = "###,###,###,##0.000"
    Public Const MascaraMoneda = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS = "###,###,###,##0.00"
    Public Const MascaraFechaAMD = "yyyy-MM-dd"
    Public Const MascaraFechaDMA = "dd-MM-yyyy"
    Public Const MascaraHoraHMS = "HH:mm:ss"
    ''' <summary>
    ''' Shows at least two and at most six decimals, since trailing # places are dropped when they
    ''' are zero.
    ''' </summary>
    Public Const MascaraPuntos = "###,###,###,##0.00####"
    Public Const MascaraEnteros = "###,###,###,##0"

    Public Const EnEspera = 0
    Public Const BuscandoRegistro = 1
    Public Const AgregandoRegistro = 2
    Public Const ModificandoRegistro = 3
    Public Const BorrandoRegistro = 4
    Public Const CapturandoCodigoDelProducto = 5
    Public Const CopiandoRegistro = 6
    Public Const MultiplicandoRegistro = 7
    Public Const ConsultandoRegistro = 8

End Module
