''' <summary>
''' As a Friend Module, its constants can be used by bare name anywhere in this assembly, but not
''' outside it.
''' </summary>
Friend Module mdlDefinicionesGenerales

    'Definicion para la variable Status
    Public Const EnEspera = 0 'Valor de inicio
    ''' <summary>
    ''' The codes run 0 through 7 with no repeats, so a new state needs an unused number; with no As
    ''' clause, each constant is typed from its Integer literal.
    ''' </summary>
    Public Const BuscandoRegistro = 1 'El usuario pide los datos de un registro
    Public Const AgregandoRegistro = 2 'Se va a agregar un nuevo registro
    Public Const ModificandoRegistro = 3 'El usuario pide que se modifique el Escrito ($municipios, $localidades, $areas, etc.)
    Public Const BorrandoRegistro = 4 'El usuario pide borrar un registro
    Public Const PagandoRegistro = 5
    Public Const ActualizandoRegistro = 6 'Se almacena el nuevo valor en el Escrito ($municipios, $localidades, $areas, etc.)
    Public Const ConsultandoRegistro = 7 'Realiza una consulta de informacion

End Module
