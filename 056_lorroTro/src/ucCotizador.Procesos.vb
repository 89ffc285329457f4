''' <summary>
''' Members of ucCotizador that its pieces use and no piece holds: the delegates its Invoke calls
''' name, the printout object, and the scale's reading that the serial port's handler hands to the
''' screen.
''' </summary>
Partial Public Class ucCotizador

    Private Delegate Sub cbCaja()
    Private Delegate Sub DelegadoMostrarValor()
    Private oImpCotizacion As melbeTor.clsRptCotizaciones

    ''' <summary>
    ''' Puts the weight of the scale's line (its number, such as "1.250" of "  1.250 kg") in the
    ''' capture box, where the quantity is typed.
    ''' </summary>
    Private Sub MostrarValor(Dato As String)
        Dim Peso As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(Dato, "\d+(\.\d+)?")
        If Peso.Success Then tbCaptura.Text = Peso.Value
    End Sub
End Class
