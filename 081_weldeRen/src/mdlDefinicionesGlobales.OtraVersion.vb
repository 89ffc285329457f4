''' <summary>
''' Shared constants: number and date/time format patterns for showing amounts, quantities and
''' timestamps, and integer codes for the operation a screen is performing.
''' </summary>
Module mdlDefinicionesGlobales
    Public Const CeroPesos = "$0.00"
    Public Const MascaraCantidad = "###,###,###,##0.000"
    ''' <summary>
    ''' Adds a leading dollar sign, so 1234.5 formats as "$1,234.50". The separators follow the
    ''' current culture.
    ''' </summary>
    Public Const MascaraMonedaCS = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS = "###,###,###,##0.00"
    Public Const MascaraFechaAMD = "yyyy-MM-dd"
    Public Const MascaraHoraHMS = "HH:mm:ss"
    Public Const MascaraPuntos = "###,###,###,##0.00"
    Public Const MascaraEnteros = "###,###,###,##0"

    '*******************************************************************************************************************************************************
    '** Estados de las pantallas
    '*******************************************************************************************************************************************************
    Public Const EnEspera = 0
    ''' <summary>
    ''' Each state has a distinct code from 0 to 4, so a screen's mode can be tested by comparing it
    ''' with one constant.
    ''' </summary>
    Public Const BuscandoRegistro = 1
    Public Const AgregandoRegistro = 2
    Public Const ModificandoRegistro = 3
    Public Const BorrandoRegistro = 4


End Module
