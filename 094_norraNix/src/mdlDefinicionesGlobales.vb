''' <summary>
''' Shares formatting masks, numeric mode codes and one object across the program. The masks are
''' .NET format strings for quantities, money, dates and times. The constants 0 to 8 name distinct
''' states, such as waiting or adding, copying or deleting a record. oMantPorcentajesBase holds a
''' single shared instance.
''' </summary>
Module mdlDefinicionesGlobales

    Public Const CeroPesos As String = "$0.00"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraCantidadEntera As String = "###,###,###,##0"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    Public Const EnEspera As Int32 = 0
    Public Const BuscandoRegistro As Int32 = 1
    Public Const AgregandoRegistro As Int32 = 2
    Public Const ModificandoRegistro As Int32 = 3
    Public Const BorrandoRegistro As Int32 = 4

    Public Const CapturandoCodigoDelProducto As Int32 = 5
    Public Const CopiandoRegistro As Int32 = 6
    Public Const ConsultandoRegistro As Int32 = 7
    Public Const MultiplicandoRegistro As Int32 = 8

    Public oMantPorcentajesBase As New clsALVIVIO.clsMantPorcentajesBase
End Module
