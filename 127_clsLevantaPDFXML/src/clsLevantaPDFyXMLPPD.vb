Imports System.Data.OleDb

''' <summary>
''' Written from its caller (097 ucAbonosYProductos): as clsLevantaPDFyXML, for the payment
''' complement of one instalment of a credit; when Actualizar is set to True it stores the names and
''' contents of the PDF, XML and complement XML with the credit and instalment keys given.
''' </summary>
Public Class clsLevantaPDFyXMLPPD

    Public Property BaseDeDatos As String
    Public Property Servidor As String
    Public Property Credito As Integer
    Public Property NumeroDeAbono As Integer
    Public Property NombrePDF As String
    Public Property ArchivoPDF As String
    Public Property NombreXML As String
    Public Property ArchivoXML As String
    Public Property NombreCXML As String
    Public Property ArchivoCXML As String

    Public WriteOnly Property Actualizar As Boolean
        Set(value As Boolean)
            If value Then Levantar()
        End Set
    End Property

    Private Sub Levantar()
        Using cn As New OleDbConnection("Provider=SqlOleDB;Data Source=" & Servidor & ";Initial Catalog=" & BaseDeDatos & ";Integrated Security=SSPI")
            Dim cmd As New OleDbCommand("sp_LevantaPDFyXMLPPD", cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@Credito", Credito)
            cmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            For Each Archivo In {NombrePDF, ArchivoPDF, NombreXML, ArchivoXML, NombreCXML, ArchivoCXML}
                cmd.Parameters.AddWithValue("@Archivo", If(Archivo, ""))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
