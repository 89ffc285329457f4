' Holds shared objects, format masks and index constants for the payment capture code. The objects
' declared with New are created once, when the module is first used. The three form fields stay
' Nothing until something assigns them.
Option Explicit On

Imports clsAVI7N
Imports clsGARLERA7N

Module mdlDefinicionesGlobales

    '##ModelId=3AC63E31023E
    Public oMantAlmacenes As New clsMantAlmacenes

    '##ModelId=3AC63E310242
    Public oMantProveedores As New clsMantProveedores

    Public oMantNDC As New clsMantNotasDeCredito

    Public oProcGenerales As New clsProcGenerales.clsProcGenerales

    '##ModelId=3AC63E310250
    Public oConsTCP As New clsConsTpoCadenaPago

    '##ModelId=3AC63E510186
    Public ImpNDC As New clsImprimirNotaDeCredito.clsImprimirNotaDeCredito

    '##ModelId=3AC63E510196
    Public frmCapPag As frmCapturaDePagos

    Public frmCapAbo As frmCapturaDeAbonos

    Public frmCapPagPOS As frmCapturaDePagosPOS

    '##ModelId=3D08416C024C
    Public Const CeroPesos As String = "$0.00"

    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' This is a custom .NET numeric format string, so 1234.5 gives "$1,234.50". The SS variants
    ''' omit the dollar sign.
    ''' </summary>
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' The two # places allow two to four decimals, so 1.5 gives "1.50" and 1.23456 gives "1.2346".
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    Public Const MascaraPuntos As String = "###,###,###,##0.00"
    '##ModelId=3ACEFFD5021C
    Public cArrReceptor(500)(,) As Object

    '##ModelId=4089394F00D6
    Public CerrarPorEscape As Boolean

    ''' <summary>
    ''' These values are consecutive from zero, so each can act as a zero-based position.
    ''' </summary>
    Public Const tab_ImporteMN As Integer = 0
    Public Const tab_ImporteEnVales As Integer = 1
    Public Const tab_NotasDeCredito As Integer = 2
    Public Const tab_OtrasFormasDePago As Integer = 3
    Public Const tab_CreditoLocal As Integer = 4
    Public Const tab_ACT As Integer = 5
End Module
