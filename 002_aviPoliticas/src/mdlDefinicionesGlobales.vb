Imports clsProcGenerales
Imports clsAVI7N
Imports clsVideoTutorial

''' <summary>
''' Module members are visible across the namespace without naming the module, so these
''' constants are referenced bare.
''' </summary>
Module mdlDefinicionesGlobales
    '*****************************************************************************
    '**************************** CONSTANTES GLOBALES ****************************
    Public Const EnEspera As Integer = 0
    ''' <summary>
    ''' Editing states are distinct integers counting up from EnEspera at 0, so each value
    ''' identifies exactly one screen mode.
    ''' </summary>
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const ConsultandoRegistro As Integer = 5

    '***CONSTANTES DE FORMATO DE FECHAS:
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"

    '**COLUMNAS DE TABLA DE CAPTURA SOBRE POLITICAS
    Public Const pol_IdPoliticaE As Integer = 0
    Public Const pol_Descripcion As Integer = 1
    Public Const pol_Fecha As Integer = 2
    Public Const pol_Vigente As Integer = 3
    Public Const pol_ModificarPolitica As Integer = 4
    ''' <summary>
    ''' Equals one past the last header index, so 5 is the column count for positions 0 through
    ''' 4.
    ''' </summary>
    Public Const pol_Columnas As Integer = 5

    '**CONSTANTES SOBRE TABLA DE DETALLE DE POLITICAS
    Public Const pd_IdPoliticaD As Integer = 0
    Public Const pd_Descripcion As Integer = 1
    Public Const pd_Bold As Integer = 2
    Public Const pd_Underline As Integer = 3
    Public Const pd_FechaActualizacion As Integer = 4
    ''' <summary>
    ''' Likewise one past pd_FechaActualizacion, giving the detail grid five columns indexed 0
    ''' to 4.
    ''' </summary>
    Public Const pd_Columnas As Integer = 5

End Module
