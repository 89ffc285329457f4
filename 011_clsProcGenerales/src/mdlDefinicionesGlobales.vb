''' <summary>
''' Holds shared constants and module-level state for the namespace. The masks are .NET custom
''' numeric and date format strings, with grouping commas and a fixed zero before the decimal point.
''' </summary>
Module mdlDefinicionesGlobales

    Public Const CeroPesos = "$0.00"

    Public Const MascaraEnteros = "###,###,###,##0"
    Public Const MascaraCantidad = "###,###,###,##0.000"

    Public Const MascaraMonedaCS = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS = "###,###,###,##0.00"
    ''' <summary>
    ''' Shows at least two and at most four decimals, so 1234.5 gives "1,234.50" and 1234.56789
    ''' gives "1,234.5679".
    ''' </summary>
    Public Const MascaraMonedaSS4D = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D = "###,###,###,##0.00####"

    ''' <summary>
    ''' Shows up to three decimals and drops trailing zeros, so 2.5 gives "2.5" and 2 gives "2".
    ''' </summary>
    Public Const MascaraCantidad3DF = "###,###,###,##0.###"

    Public Const MascaraFechaAMD = "yyyy-MM-dd"
    Public Const MascaraHoraHMS = "HH:mm:ss"

    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so t_fpc holds 151 by 151 strings. lmET equals its
    ''' upper bound in each dimension.
    ''' </summary>
    Public t_fpc(150, 150) As String
    ''' <summary>
    ''' These are declared without a type, so they and the other untyped fields below are Object.
    ''' </summary>
    Public x1, y1

    Public Const lmET As Integer = 150

    Public NoIdFD, NoIdFS, NoIdFD_e, NoIdFS_e 'v2013.6.6
    Public c_pi As Integer
    Public pi_pkt As Integer
    Public ln_pkt As Integer
    Public FRdS, CDdVS, FRdS_e, CDdVS_e 'v2013.6.6 
    Public Registro1 As RegMatriz

    'Variables manejo de 3s
    Public SRV_e As Object = Nothing
    Public INS_e As Object = Nothing
    Public PTO_e As Object = Nothing
    Public BDD_e As Object = Nothing
    Public TDA_e As Object = Nothing 'v2013.2.1
    Public FL_e As Object = Nothing 'v2013.5.1
    Public NDP As Object = Nothing
    Public SRV As Object = Nothing
    Public INS As Object = Nothing
    Public PTO As Object = Nothing
    Public BDD As Object = Nothing
    Public lSRV As Integer = 0
    Public lINS As Integer = 0
    Public lPTO As Integer = 0
    Public lBDD As Integer = 0
    Public lTDA As Integer = 0 'v2013.2.1
    Public lFL As Integer = 0 'v2013.5.1
End Module
