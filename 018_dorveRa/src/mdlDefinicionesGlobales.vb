Module mdlDefinicionesGlobales

    ''' <summary>
    ''' Year-month-day pattern with zero-padded month and day, so sorting the strings also sorts the
    ''' dates.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Edit-state codes run from 0 to 5, and idle is 0, so an unset Integer reads as idle.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const ConsultandoRegistro As Integer = 5

    ''' <summary>
    ''' Zero-based grid column indexes; each code column is followed by its description column.
    ''' </summary>
    Public Const dgo_Oferta As Integer = 0
    Public Const dgo_AlmacenNombre As Integer = 1
    Public Const dgo_Descripcion As Integer = 2

    Public Const dgo_Departamento As Integer = 3
    Public Const dgo_DepartamentoDescripcion As Integer = 4
    Public Const dgo_Familia As Integer = 5
    Public Const dgo_FamiliaDescripcion As Integer = 6
    Public Const dgo_Marca As Integer = 7
    Public Const dgo_MarcaDescripcion As Integer = 8

    Public Const dgo_FechaIniciar As Integer = 9
    Public Const dgo_FechaTerminar As Integer = 10
    ''' <summary>
    ''' Column count, one past the last index (10), so it must grow whenever a column is added.
    ''' </summary>
    Public Const dgo_Columnas As Integer = 11

End Module
