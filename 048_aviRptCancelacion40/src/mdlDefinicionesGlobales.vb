''' <summary>
''' Public fields of a Module are shared, mutable state that any code in the project can reach
''' without qualification; strings start empty and integers at zero.
''' </summary>
Module mdlDefinicionesGlobales
    Public SVR As String = "", BDD As String = "", IdFacturaE As Integer = 0, PDFDescargado As Integer = 0
    Public PDFRuta As String = "", XMLDescargado As Integer = 0, XMLRuta As String = "", NombrePDF As String = "", ArchivoPDF As String = ""
    Public NombreRpt As String = "rptCancelacion40.rpt"
End Module
