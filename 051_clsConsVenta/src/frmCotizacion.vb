Imports clsGARLERA7N.ModGARLERA7N

Public Class frmCotizacion
    ''' <summary>
    ''' Builds the designer's panels, grid and columns; these fields stay Nothing until then.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub
End Class
