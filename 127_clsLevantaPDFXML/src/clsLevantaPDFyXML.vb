Imports System.Data.OleDb

''' <summary>
''' Written from its callers (009 ucCXCDiaria, 044 ucCancelarFacturas): takes the names and paths of
''' an invoice's PDF and XML (and of its payment complement or cancellation) and, when Actualizar is
''' set to True, stores the files' contents with the invoice and instalment keys given.
''' </summary>
Public Class clsLevantaPDFyXML

    Public Property BaseDeDatos As String
    Public Property Servidor As String
    Public Property IdFacturaE As Integer
    Public Property IdAbonoE As Integer
    Public Property NombrePDF As String
    Public Property ArchivoPDF As String
    Public Property NombreXML As String
    Public Property ArchivoXML As String
    Public Property NombreCPDF As String
    Public Property ArchivoCPDF As String
    Public Property NombreCXML As String
    Public Property ArchivoCXML As String

    Public WriteOnly Property Actualizar As Boolean
        Set(value As Boolean)
            If value Then Levantar()
        End Set
    End Property

    ''' <summary>The procedure that stores the files (a credit note's go through its own).</summary>
    Protected Overridable ReadOnly Property Procedimiento As String
        Get
            Return "sp_LevantaPDFyXML"
        End Get
    End Property

    Private Sub Levantar()
        Using cn As New OleDbConnection("Provider=SqlOleDB;Data Source=" & Servidor & ";Initial Catalog=" & BaseDeDatos & ";Integrated Security=SSPI")
            Dim cmd As New OleDbCommand(Procedimiento, cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
            cmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            For Each Archivo In {NombrePDF, ArchivoPDF, NombreXML, ArchivoXML, NombreCPDF, ArchivoCPDF, NombreCXML, ArchivoCXML}
                cmd.Parameters.AddWithValue("@Archivo", If(Archivo, ""))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
