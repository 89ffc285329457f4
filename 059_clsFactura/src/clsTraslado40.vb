''' <summary>
''' The transfer voucher (CFDI of type "T") that 056's till generates for a sale that is neither
''' ticket nor invoice, written from its call: the voucher is built, sealed and stamped as any other
''' by clsFactura40.GenerarCFDI40 with the type it is given; the XML's name and the error come back
''' where the till reads them.
''' </summary>
Public Class clsTraslado40

    Public Sub GenerarCFDI4_0(ByVal SRV As String, ByVal BDD As String, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer,
                              ByVal TipoDeComprobante As String, ByVal VersionDeDemostracion As Boolean,
                              ByRef CadenaOriginal As String, ByRef SelloDigital As String, ByRef NombreXML As String,
                              ByRef SerieCertificado As String, ByRef IdFacturaE As Integer, ByRef InfoCFDI As Boolean,
                              ByRef CodError As String, ByRef Mensaje As String)
        Dim NombrePDF As String = "", ArchivoPDF As String = "", ArchivoXML As String = ""
        Dim NombreCPDF As String = "", ArchivoCPDF As String = "", NombreCXML As String = "", ArchivoCXML As String = ""
        InfoCFDI = New clsFactura40().GenerarCFDI40(SRV, BDD, IdVentaE, TipoDeComprobante, VersionDeDemostracion, "",
                                                    IdFacturaE, NombrePDF, ArchivoPDF, NombreXML, ArchivoXML,
                                                    NombreCPDF, ArchivoCPDF, NombreCXML, ArchivoCXML, False, False,
                                                    False, CodError, Mensaje)
    End Sub
End Class
