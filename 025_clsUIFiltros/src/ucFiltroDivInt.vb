''' <summary>
''' The filter panel of the purchases-by-warehouse report (090 ucRepAlamacenCompras): the general
''' filter (period or date range, product, catalogue choices) under the name that report places.
''' The report reads the period the user picks, so the period and date panels are enabled.
''' </summary>
Public Class ucFiltroDivInt
    Inherits ucFiltroGeneral

    Public Sub New()
        MyBase.New()
        Me.HabilitarTipoDeSeleccion = True
    End Sub
End Class
