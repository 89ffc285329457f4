Module mdlDefinicionesGlobales
    ''' <summary>
    ''' Process-mode codes; the three values are distinct, so a caller can branch on them with a
    ''' single Select Case.
    ''' </summary>
    Public Const pro_Todos As Integer = 0
    Public Const pro_Registro As Integer = 1
    Public Const pro_RegistroEspecifico As Integer = 2

    ''' <summary>
    ''' Indexes into the price-detail array run contiguously from 0 to 24, and each amount is
    ''' followed by its MN counterpart at the next index, e.g. unit price at 3 and MN at 4.
    ''' </summary>
    Public Const arr_ValorSignificativo As Integer = 0
    Public Const arr_ListaDePrecios As Integer = 1
    Public Const arr_Descripcion As Integer = 2
    Public Const arr_PrecioPorUnidad As Integer = 3
    Public Const arr_PrecioPorUnidadMN As Integer = 4
    Public Const arr_Descuento As Integer = 5
    Public Const arr_ImporteDescontado As Integer = 6
    Public Const arr_ImporteDescontadoMN As Integer = 7
    Public Const arr_PrecioFinal As Integer = 8
    Public Const arr_PrecioFinalMN As Integer = 9
    Public Const arr_ImpRetPU As Integer = 10
    Public Const arr_ImpRetPUMN As Integer = 11
    Public Const arr_ImpTraPU As Integer = 12
    Public Const arr_ImpTraPUMN As Integer = 13
    Public Const arr_PrecioGlobal As Integer = 14
    Public Const arr_PrecioGlobalMN As Integer = 15
    Public Const arr_ImpRetGlobal As Integer = 16
    Public Const arr_ImpRetGlobalMN As Integer = 17
    Public Const arr_ImpTraGlobal As Integer = 18
    Public Const arr_ImpTraGlobalMN As Integer = 19
    Public Const arr_DetImpRet As Integer = 20
    Public Const arr_DetImpTra As Integer = 21
    Public Const arr_ValorEnPuntos As Integer = 22
    Public Const arr_IdCompraE As Integer = 23
    Public Const arr_IdCompraD As Integer = 24
    ''' <summary>
    ''' This is one past the last index (24), so it serves as the element count: Dim a(arr_Elementos
    ''' - 1) gives 25 slots. A new field needs its own index below this and this value raised.
    ''' </summary>
    Public Const arr_Elementos As Integer = 25


    ''' <summary>
    ''' Matches MascaraMonedaCS applied to zero. Under these masks, 1234.5 gives "$1,234.50", and
    ''' with the 4D mask 1234.56789 gives "$1,234.5679".
    ''' </summary>
    Public Const CeroPesos As String = "$0.00"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaCS4D As String = "$###,###,###,##0.00##"
    Public Const MascaraMonedaCS6D As String = "$###,###,###,##0.00####"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    ''' <summary>
    ''' Uppercase MM is month while mm is minutes, and HH is a 24-hour clock.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    Public Const MascaraEnteros As String = "###,###,###,##0"


End Module
