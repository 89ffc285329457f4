' Shared number and date format strings, and integer codes for the record-editing status, kept as
' module-level constants.
Option Explicit

Module mdlDefinicionesGlobales

  'Mascaras Globales
  Public Const CeroPesos As String = "$0.00"
  Public Const MascaraCantidad As String = "###,###,###,##0.000"
  ''' <summary>
  ''' The dollar sign is literal text, so 1234.5 formats as "$1,234.50", while MascaraMonedaSS gives
  ''' "1,234.50".
  ''' </summary>
  Public Const MascaraMoneda As String = "$###,###,###,##0.00"
  Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
  ''' <summary>
  ''' MM means month and mm means minute; HH is the 24-hour clock.
  ''' </summary>
  Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
  Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
  Public Const MascaraHoraHMS As String = "HH:mm:ss"
  ''' <summary>
  ''' This always shows two decimals and up to six, so 1.5 gives "1.50".
  ''' </summary>
  Public Const MascaraPuntos As String = "###,###,###,##0.00####"
  Public Const MascaraEnteros As String = "###,###,###,##0"


  'Propiedad status.
  Public Const EnEspera As Integer = 0
  ''' <summary>
  ''' Each code is a separate value, and 0 means idle.
  ''' </summary>
  Public Const BuscandoRegistro As Integer = 1
  Public Const AgregandoRegistro As Integer = 2
  Public Const ModificandoRegistro As Integer = 3
  Public Const BorrandoRegistro As Integer = 4
  Public Const CapturandoCodigoDelProducto As Integer = 5
  Public Const CopiandoRegistro As Integer = 6
  Public Const MultiplicandoRegistro As Integer = 7
  Public Const ConsultandoRegistro As Integer = 8

End Module
