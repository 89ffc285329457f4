Imports System.Data.SqlClient

''' <summary>
''' The server and database ucPagos reads its payments from, and the SqlClient connection it opens
''' to them (042's PrepararConexion serves its OLE DB connections only).
''' </summary>
Module mdlConexion
    Public BDD As String = ""
    Public SRV As String = ""

    Public Sub PrepararConexion(ByRef Conexion As SqlConnection)
        Conexion = New SqlConnection("Data Source=" & SRV & ";Initial Catalog=" & BDD & ";User Id=sa;Password=YOUR_PASSWORD;Connection Timeout=120")
    End Sub
End Module
