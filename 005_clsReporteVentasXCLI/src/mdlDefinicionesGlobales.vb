Module mdlDefinicionesGlobales
    ''' <summary>
    ''' Integer codes for a record form's working state, from 0 for EnEspera to 5 for
    ''' ConsultandoRegistro.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const ConsultandoRegistro As Integer = 5

    ''' <summary>
    ''' A date mask giving a four-digit year, then the two-digit month and day, joined by hyphens.
    ''' </summary>
    Public Const MascaraFechaAMD = "yyyy-MM-dd"

    ''' <summary>
    ''' Letter codes for period kinds; GenerarReporte tests the integer TiposDePeriodo values
    ''' instead.
    ''' </summary>
    Public Const tdp_Mensual = "M"
    Public Const tdp_Bimestral = "B"
    Public Const tdp_Trimestral = "T"
    Public Const tdp_Cuatrimestral = "C"
    Public Const tdp_Semestral = "S"
    Public Const tdp_Anual = "A"

    ''' <summary>
    ''' These period enums count up from 1 in calendar order (12, 6, 4, 3 and 2 members).
    ''' GenerarReporte relies on that order through GetNames, so reordering or renumbering a member
    ''' would shift the printed captions.
    ''' </summary>
    Public Enum Meses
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

    Public Enum Bimestres
        Enero_Febrero = 1
        Marzo_Abril
        Mayo_Junio
        Julio_Agosto
        Septiembre_Octubre
        Noviembre_Diciembre
    End Enum

    Public Enum Trimestres
        Enero_Febrero_Marzo = 1
        Abril_Mayo_Junio
        Julio_Agosto_Septiembre
        Octubre_Noviembre_Diciembre
    End Enum

    Public Enum Cuatrimestres
        Enero_Febrero_Marzo_Abril = 1
        Mayo_Junio_Julio_Agosto
        Septiembre_Octubre_Noviembre_Diciembre
    End Enum

    Public Enum Semestres
        Enero_Febrero_Marzo_Abril_Mayo_Junio = 1
        Julio_Agosto_Septiembre_Octubre_Noviembre_Diciembre
    End Enum

    ''' <summary>
    ''' These integers are the ones GenerarReporte's Select Case tests: 1 and 2 for the kind of
    ''' selection, 1 to 6 for the period kind.
    ''' </summary>
    Public Enum TiposDeSeleccion
        PeriodoDefinido = 1
        RangoDeFechas
    End Enum

    Public Enum TiposDePeriodo
        Mensual = 1
        Bimestral
        Trimestral
        Cuatrimestral
        Semestral
        Anual
    End Enum
End Module
