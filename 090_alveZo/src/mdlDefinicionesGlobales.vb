Module mdlDefinicionesGlobales
#Region "Declaraciones Publicas"
#Region "Constantes para manejo de datos"
''' <summary>
''' Zero amount text as MascaraMoneda formats zero; the SS form drops the dollar sign to match
''' MascaraMonedaSS.
''' </summary>
Public Const CeroPesos As String = "$0.00"
Public Const CeroPesosSS As String = "0.00"

Public Const CeroCantidad As String = "0.000"
''' <summary>
''' .NET custom numeric format with group separators and exactly three decimals, so 1234.5 gives
''' "1,234.500" and zero gives CeroCantidad.
''' </summary>
Public Const MascaraCantidad As String = "###,###,###,##0.000"
Public Const MascaraCantidadE As String = "###,###,###,##0"

Public Const MascaraMoneda As String = "$###,###,###,##0.00"
Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
''' <summary>
''' Keeps at least two and up to six decimals: 1.5 gives "1.50", 1.2345 gives "1.2345".
''' </summary>
Public Const MascaraMoneda6D As String = "###,###,###,##0.00####"

Public Const MascaraFechaAMD As String = "yyyy-MM-dd"

Public Const MascaraHoraHMS As String = "HH:mm:ss"

''' <summary>
''' MaskedTextBox mask where "&gt;" uppercases input and each "&amp;" requires a character, in
''' 8-4-4-4-12 groups.
''' </summary>
Public Const MascaraUUID As String = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"

#End Region
#Region "Constantes para control de Estados de los Formularios"
Public Const EnEspera As Integer = 0
Public Const BuscandoRegistro As Integer = 1
Public Const AgregandoRegistro As Integer = 2
Public Const ModificandoRegistro As Integer = 3
Public Const BorrandoRegistro As Integer = 4
Public Const PagandoRegistro As Integer = 5
Public Const ActualizandoRegistro As Integer = 6
Public Const ConsultandoRegistro As Integer = 7
#End Region
#End Region
#Region "Letras de Tipos de Periodos"
''' <summary>
''' One letter per period length, in the same order as the TiposDePeriodo members.
''' </summary>
Public Const tdp_Mensual As String = "M"
Public Const tdp_Bimestral As String = "B"
Public Const tdp_Trimestral As String = "T"
Public Const tdp_Cuatrimestral As String = "C"
Public Const tdp_Semestral As String = "S"
Public Const tdp_Anual As String = "A"
#End Region
    Public Enum TiposDeSeleccion
        PeriodoDefinido = 1
        RangoDeFechas
    End Enum
    ''' <summary>
    ''' Numbering starts at 1, so an unset variable holding 0 matches no member.
    ''' </summary>
    Public Enum TiposDePeriodo
        Mensual = 1
        Bimestral
        Trimestral
        Cuatrimestral
        Semestral
        Anual
    End Enum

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
    ''' <summary>
    ''' Bimester n covers months 2n-1 and 2n, e.g. Julio_Agosto is 4, months 7 and 8.
    ''' </summary>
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
    ''' <summary>
    ''' Period n starts at month 4n-3, e.g. 3 starts at month 9.
    ''' </summary>
    Public Enum Cuatrimestres
        Enero_Febrero_Marzo_Abril = 1
        Mayo_Junio_Julio_Agosto
        Septiembre_Octubre_Noviembre_Diciembre
    End Enum
    Public Enum Semestres
        Enero_Febrero_Marzo_Abril_Mayo_Junio = 1
        Julio_Agosto_Septiembre_Octubre_Noviembre_Diciembre
    End Enum
End Module
