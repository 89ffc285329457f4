Option Explicit On
Option Strict On

''' <summary>
''' Shared constants for the offers tool: integer codes for the record editing states, a date format
''' string, and zero-based column positions for the offers grid.
''' </summary>
Module mdlDefinicionesGlobales
    ''' <summary>
    ''' The editing-state codes are distinct consecutive integers from 0 through 5.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const ConsultandoRegistro As Integer = 5

    ''' <summary>
    ''' Uppercase MM means month, since lowercase mm would mean minutes; month and day are
    ''' zero-padded to two digits.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Column positions are zero-based and contiguous from 0 through 16.
    ''' </summary>
    Public Const dgo_Oferta As Integer = 0
    Public Const dgo_Descripcion As Integer = 1
    Public Const dgo_Almacen As Integer = 2
    Public Const dgo_AlmacenNombre As Integer = 3
    Public Const dgo_Departamento As Integer = 4
    Public Const dgo_DepartamentoDescripcion As Integer = 5
    Public Const dgo_Familia As Integer = 6
    Public Const dgo_FamiliaDescripcion As Integer = 7
    Public Const dgo_Marca As Integer = 8
    Public Const dgo_MarcaDescripcion As Integer = 9
    Public Const dgo_TipoDeOferta As Integer = 10
    Public Const dgo_TipoDeOfertaDescripcion As Integer = 11
    Public Const dgo_FechaIniciar As Integer = 12
    Public Const dgo_FechaTerminar As Integer = 13
    Public Const dgo_SoloEfectivo As Integer = 14
    Public Const dgo_Usuario As Integer = 15
    Public Const dgo_FechaActualizacion As Integer = 16
    ''' <summary>
    ''' This is a count rather than a position, one past the last index 16, so a loop over every
    ''' column runs from 0 to dgo_Columnas - 1.
    ''' </summary>
    Public Const dgo_Columnas As Integer = 17

End Module
