''' <summary>
''' The filter panel of the purchases-by-warehouse report (090 ucRepAlamacenCompras): the general
''' filter (period or date range, product, catalogue choices) under the name that report places.
''' </summary>
Public Class ucFiltroDivInt
    Inherits ucFiltroGeneral
End Class
