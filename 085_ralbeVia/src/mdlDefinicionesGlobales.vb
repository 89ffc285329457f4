' Holds the program-wide display masks, shared service objects and integer codes for the record
' operation a screen is performing, so every form formats values and branches on modes the same
' way.
Option Strict Off
Option Explicit On

Module mdlDefinicionesGlobales

    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' With .NET custom masks, 1234.5 becomes 1,234.500 here and $1,234.50 with MascaraMoneda;
    ''' separators follow the current culture.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public oMantCompras As New clsALVIVIO.clsMantCompras
    Public oMantInventarios As New clsALVIVIO.clsMantInventarios
    Public oAccBDD As New clsAVI7N.clsAccesarBdD
    
    Public Const EnEspera As Integer = 0 
    Public Const BuscandoRegistro As Integer = 1 
    Public Const AgregandoRegistro As Integer = 2 
    Public Const ModificandoRegistro As Integer = 3 
    Public Const BorrandoRegistro As Integer = 4
    Public Const PagandoRegistro As Integer = 5
    Public Const ActualizandoRegistro As Integer = 6
    Public Const ConsultandoRegistro As Integer = 7
    
End Module
