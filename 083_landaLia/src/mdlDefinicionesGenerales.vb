Module mdlDefinicionesGenerales

#Region "Constantes"

    ''' <summary>
    ''' Each mode has its own value, numbered 0 to 7 in a row; EnEspera (0) is the idle mode.
    ''' </summary>
    Public Const EnEspera = 0, BuscandoRegistro = 1, AgregandoRegistro = 2, ModificandoRegistro = 3, BorrandoRegistro = 4, PagandoRegistro = 5, ActualizandoRegistro = 6, ConsultandoRegistro = 7
#End Region

End Module
