''' <summary>
''' The credit note printout's globals that frmRptNDC reads and clsRptNDC40 sets: the server and
''' database, the credit note, the report file and the PDF made.
''' </summary>
Module mdlDefinicionesGlobales
    Public SRV As String = "", BDD As String = "", NdC As Integer = 0
    Public NombrePDF As String = "", ArchivoPDF As String = ""
    Public NombreNDC As String = "rptNotaDeCredito40.rpt"
End Module
