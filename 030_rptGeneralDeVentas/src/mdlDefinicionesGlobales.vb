''' <summary>
''' Shared enumerations and constants for the namespace; GenerarReporte turns the period enums into
''' captions.
''' </summary>
Module mdlDefinicionesGlobales

#Region "Enumeraciones"
    ''' <summary>
    ''' Compared with the filter's TipoDeSeleccion value; 1 means a fixed period and 2 means an
    ''' explicit date range.
    ''' </summary>
    Enum TiposDeSeleccion As Integer
        PeriodoDefinido = 1
        RangoDeFechas = 2
    End Enum

    ''' <summary>
    ''' Each value matches the number in a template file name, for example Semestral 5 selects
    ''' rptGeneralVentasT5.rpt.
    ''' </summary>
    Enum TiposDePeriodo As Integer
        Mensual = 1
        Bimestral = 2
        Trimestral = 3
        Cuatrimestral = 4
        Semestral = 5
        Anual = 6
    End Enum

    ''' <summary>
    ''' These member names appear as report captions, so renaming one changes the printed text.
    ''' Values must stay consecutive from 1 because captions are looked up by position.
    ''' </summary>
    Enum Meses As Integer
        Enero = 1
        Febrero = 2
        Marzo = 3
        Abril = 4
        Mayo = 5
        Junio = 6
        Julio = 7
        Agosto = 8
        Septiembre = 9
        Octubre = 10
        Noviembre = 11
        Diciembre = 12
    End Enum

    Enum Bimestres As Integer
        Enero_Febrero = 1
        Marzo_Abril = 2
        Mayo_Junio = 3
        Julio_Agosto = 4
        Septiembre_Octubre = 5
        Noviembre_Diciembre = 6
    End Enum

    Enum Trimestres As Integer
        Enero_Febrero_Marzo = 1
        Abril_Mayo_Junio = 2
        Julio_Agosto_Septiembre = 3
        Octubre_Noviembre_Diciembre = 4
    End Enum

    Enum Cuatrimestres As Integer
        Enero_Febrero_Marzo_Abril = 1
        Mayo_Junio_Julio_Agosto = 2
        Septiembre_Octubre_Noviembre_Diciembre = 3
    End Enum

    Enum Semestres As Integer
        Enero_Febrero_Marzo_Abril_Mayo_Junio = 1
        Julio_Agosto_Septiembre_Octubre_Noviembre_Diciembre = 2
    End Enum

#End Region
#Region "Constantes"
    ''' <summary>
    ''' Integer codes for the mode a form is in, from idle through searching, adding, modifying,
    ''' deleting and viewing a record.
    ''' </summary>
    Public Const EnEspera = 0
    Public Const BuscandoRegistro = 1
    Public Const AgregandoRegistro = 2
    Public Const ModificandoRegistro = 3
    Public Const BorrandoRegistro = 4
    Public Const ConsultandoRegistro = 5

    ''' <summary>
    ''' .NET format pattern giving a four-digit year, then month, then day, separated by hyphens.
    ''' </summary>
    Public Const MascaraFechaAMD = "yyyy-MM-dd"

    ' Tipos de periodo
    Public Const tdp_Mensual = "M"
    ''' <summary>
    ''' These letter codes cover the same six period types as TiposDePeriodo but are strings, so
    ''' they cannot be compared with its integer values directly.
    ''' </summary>
    Public Const tdp_Bimestral = "B"
    Public Const tdp_Trimestral = "T"
    Public Const tdp_Cuatrimestral = "C"
    Public Const tdp_Semestral = "S"
    Public Const tdp_Anual = "A"
#End Region
End Module
