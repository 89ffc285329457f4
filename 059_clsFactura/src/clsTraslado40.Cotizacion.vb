''' <summary>
''' The transfer voucher that 056's quoter asks for a quotation (its print choice "Traslado"), in the
''' form of its call. The voucher is built from a sale only (clsFactura40 reads the sale's lines); a
''' quotation's voucher is not built in this version, and the caller is told so through its error
''' code and message, after which it prints the quotation's ticket as it does on any error.
''' </summary>
Partial Public Class clsTraslado40

    Public Sub GenerarCFDI4_0(ByVal SRV As String, ByVal BDD As String, ByVal IdCotizacionE As Integer, ByVal IdAbonoE As Integer,
                              ByVal TipoDeComprobante As String, Optional ByVal VersionDeDemostracion As Boolean = False,
                              Optional ByRef CadenaOriginal As String = Nothing, Optional ByRef UUID As String = Nothing,
                              Optional ByRef FechaDeCertificacion As String = Nothing, Optional ByRef SelloCFD As String = Nothing,
                              Optional ByRef SelloSAT As String = Nothing, Optional ByRef CodigoQR As Integer = 0,
                              Optional ByRef CodigoError As String = "", Optional ByRef MensajeError As String = "",
                              Optional ByRef Mensaje As String = "")
        CodigoError = "ERROR"
        MensajeError = "El traslado de la cotizacion " & IdCotizacionE & " no se genera: el comprobante de traslado se arma de una venta."
    End Sub
End Class
