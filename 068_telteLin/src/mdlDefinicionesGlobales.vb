Imports System.Data.OleDb

''' <summary>
''' Holds constants and shared objects used across the program. These are format masks for
''' quantities, money, dates and times, and numeric codes for the state of an operation. It also
''' holds one instance each of the supplier, purchase, return and general-procedure components,
''' which every caller in the program shares.
''' </summary>
Module mdlDefinicionesGlobales

    Public Const vbKeyReturn As Short = 13
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' The same mask frmPiezasADevolver uses for Piezas, so 1234.5 shows as "1,234.500".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMoneda As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    ''' <summary>
    ''' Operation-state codes. ConsultarCompraOriginal passes 7, which is ConsultandoRegistro, to
    ''' open a purchase.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const PagandoRegistro As Integer = 5
    Public Const ActualizandoRegistro As Integer = 6
    Public Const ConsultandoRegistro As Integer = 7

    'Objetos de componentes *.dll propios
    Public oMantProveedores As New clsAVI7N.clsMantProveedores
    Public oMantCompras As New clsALVIVIO.clsMantCompras
    Public oMantDAP As New clsAVI7N.clsMantDevProveedor
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
End Module
