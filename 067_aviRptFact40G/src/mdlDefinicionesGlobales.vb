Option Strict Off
Option Explicit On

''' <summary>
''' Holds shared settings as public module fields that any code in the namespace can read and change
''' without qualifying them; all start empty or zero except the three report template file names.
''' </summary>
Module mdlDefinicionesGlobales

    Public SVR As String = ""
    Public BDD As String = ""

    Public IdFacturaE As Integer = 0

    Public PDFDescargado As Integer = 0
    Public PDFRuta As String = ""

    Public XMLDescargado As Integer = 0
    Public XMLRuta As String = ""

    Public NombrePDF As String = ""
    Public ArchivoPDF As String = ""
    Public NombreRpt As String = "rptFactura40.rpt"
    Public NombreNDC As String = "rptNotaDeCredito40.rpt"
    Public NombreTRA As String = "rptTraslado40.rpt"

    Public Addenda As String = ""

End Module
