''' <summary>
''' The payment complement printout's globals that frmRptFactura40PPD reads and clsRptFact40PPD
''' sets: the server and database, the invoice and payment, the report file and the PDF made.
''' </summary>
Module mdlDefinicionesGlobales
    Public SRV As String = "", BDD As String = "", IdFacturaE As Integer = 0, IdAbonoE As Integer = 0
    Public NombrePDF As String = "", ArchivoPDF As String = ""
    Public NombreRpt40 As String = "rptFactura40PPD.rpt"
End Module
