''' <summary>
''' Zero-based column positions for the product search grid, plus .NET custom format strings for
''' numbers, dates and times.
''' </summary>
Module mdlDefinicionesGenerales
    'Para buscador de productos
    Public Const pro_Producto As Integer = 0
    Public Const pro_Descripcion As Integer = 1
    Public Const pro_ValorVentaL0 As Integer = 2
    Public Const pro_ValorVentaMNL0 As Integer = 3
    Public Const pro_PiezasExistencia As Integer = 4
    Public Const pro_Moneda As Integer = 6
    Public Const pro_KitArmado As Integer = 7
    Public Const pro_RequiereSP As Integer = 8
    Public Const pro_CantidadSP As Integer = 9
    Public Const pro_PiezasApartado As Integer = 10
    Public Const pro_Marca As Integer = 11
    Public Const pro_Departamento As Integer = 12
    Public Const pro_Familia As Integer = 13
    Public Const pro_Columnas As Integer = 14

    'Mascaras de números
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' Here "#" is an optional digit, "0" a required digit and "," turns on thousands grouping, so
    ''' 1234.5 formats as "1,234.500".
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' The two "#" after "0.00" add up to two optional decimals, so 1.5 gives "1.50" and 1.23456
    ''' rounds to "1.2346".
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    ''' <summary>
    ''' HH is the 24-hour clock, so 3 p.m. shows as "15:00:00".
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    Public Const MascaraPuntos As String = "###,###,###,##0.00####"
    Public Const MascaraEnteros As String = "###,###,###,##0"
End Module
