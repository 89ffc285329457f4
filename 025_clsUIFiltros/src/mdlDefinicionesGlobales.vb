''' <summary>
''' The periods the filter panels offer. Each enum counts up from 1 in calendar order, and the
''' panels fill their period combos from GetNames, so the order is the captions' order.
''' </summary>
Public Module mdlDefinicionesGlobales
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
End Module
