''' <summary>
''' Shared enums and constants; the period enums' member names double as the captions printed on the
''' report.
''' </summary>
Module mdlDefinicionesGlobales
    ''' <summary>
    ''' Values match the TDS cases in GenerarReporte: 1 for a named period, 2 for a date range.
    ''' </summary>
    Enum TiposDeSeleccion
        PeriodoDefinido = 1
        RangoDeFechas = 2
    End Enum

    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const ConsultandoRegistro As Integer = 5
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    ''' <summary>
    ''' Numbered 1 to 6, the same order as the TDP cases that pick Meses, Bimestres, Trimestres,
    ''' Cuatrimestres, Semestres or the fixed ANUAL caption.
    ''' </summary>
    Enum TiposDePeriodo
        Mensual = 1
        Bimestral
        Trimestral
        Cuatrimestral
        Semestral
        Anual
    End Enum
    ''' <summary>
    ''' Members must stay in period order starting at 1, since GetNames order and PER - 1 indexing
    ''' turn period 1 into the first name.
    ''' </summary>
    Enum Bimestres
        Enero_Febrero = 1
        Marzo_Abril
        Mayo_Junio
        Julio_Agosto
        Septiembre_Octubre
        Noviembre_Diciembre
    End Enum
    Enum Cuatrimestres
        Enero_Febrero_Marzo_Abril = 1
        Mayo_Junio_Julio_Agosto
        Septiembre_Octubre_Noviembre_Diciembre
    End Enum
    Enum Semestres
        Enero_Febrero_Marzo_Abril_Mayo_Junio = 1
        Julio_Agosto_Septiembre_Octubre_Noviembre_Diciembre
    End Enum
    Enum Trimestres
        Enero_Febrero_Marzo = 1
        Abril_Mayo_Junio
        Julio_Agosto_Septiembre
        Octubre_Noviembre_Diciembre
    End Enum
    Enum Meses
        Enero = 1
        Febrero
        Marzo
        Abril
        Mayo
        Junio
        Julio
        Agosto
        Septiembre
        Octubre
        Noviembre
        Diciembre
    End Enum
    ''' <summary>
    ''' One-letter codes in the same order as TiposDePeriodo.
    ''' </summary>
    Public Const tdp_Mensual As String = "M"
    Public Const tdp_Bimestral As String = "B"
    Public Const tdp_Trimestral As String = "T"
    Public Const tdp_Cuatrimestral As String = "C"
    Public Const tdp_Semestral As String = "S"
    Public Const tdp_Anual As String = "A"
End Module
