''' <summary>
''' Members of ucCaja that its pieces use and no piece holds: the printing and invoicing objects its
''' routines create, and the scale's reading that the serial port's handler hands to the screen.
''' </summary>
Partial Public Class ucCaja

    Private oImpTicket As clsImprimirTicket.clsImprimirTicket
    Private oImpNota As clsImprimirNota.clsImprimirNota
    Private oFactura40 As clsFactura.clsFactura40
    Private oFactura40PPD As clsFactura.clsFactura40PPD
    Private oTraslado40 As clsFactura.clsTraslado40

    ''' <summary>The last line the scale sent (serialPort_DataReceived).</summary>
    Private pDatoDeLaBascula As String = ""

    ''' <summary>
    ''' Puts the weight of the scale's last line (its number, such as "1.250" of "  1.250 kg") in
    ''' the capture box, where the quantity is typed.
    ''' </summary>
    Private Sub LeerDatoDeLaBascula()
        Dim Peso As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(pDatoDeLaBascula, "\d+(\.\d+)?")
        If Peso.Success Then tbCaptura.Text = Peso.Value
    End Sub
End Class
