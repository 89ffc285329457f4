Imports System.IO
Imports System.Xml

Namespace Global.clsArchivosXML
    ''' <summary>
    ''' Local cache of the catalogues (mdlArchivosXML): each table of the data set is written to
    ''' StartupPath\KEY.xml as one element per row with a column per attribute, the form
    ''' LeerXMLyLlenarDataSet reads back. Null values are left out; dates go in ISO form, bits as True or False.
    ''' </summary>
    Public Class clsProcesarArchivosXML

        Private Function Ruta(ByVal Clave As String) As String
            Return Path.Combine(Application.StartupPath, Clave & ".xml")
        End Function

        Public Sub BorrarArchivoXML(ByVal Clave As String)
            If File.Exists(Ruta(Clave)) Then File.Delete(Ruta(Clave))
        End Sub

        ''' <summary>Takes the table Clave out of the data set, so that it can be read again.</summary>
        Public Sub BorrarDataTable(ByVal DS As DataSet, ByVal Clave As String)
            If DS.Tables.Contains(Clave) Then DS.Tables.Remove(Clave)
        End Sub

        Public Sub CrearArchivoXML(ByVal DS As DataSet, ByVal Clave As String)
            If Not DS.Tables.Contains(Clave) Then Exit Sub
            Dim Tabla As DataTable = DS.Tables(Clave)
            Using Escritor As New XmlTextWriter(Ruta(Clave), System.Text.Encoding.UTF8)
                Escritor.Formatting = Formatting.Indented
                Escritor.WriteStartDocument()
                Escritor.WriteStartElement(Clave)
                For Each Registro As DataRow In Tabla.Rows
                    Escritor.WriteStartElement("Registro")
                    For Each Columna As DataColumn In Tabla.Columns
                        If Not IsDBNull(Registro(Columna)) Then
                            If TypeOf Registro(Columna) Is Date Then
                                Escritor.WriteAttributeString(Columna.ColumnName, CDate(Registro(Columna)).ToString("s"))
                            ElseIf TypeOf Registro(Columna) Is UInt64 OrElse TypeOf Registro(Columna) Is UInt32 Then
                                ' A bit column (unsigned in the database stand-in) as the Boolean the reader takes.
                                Escritor.WriteAttributeString(Columna.ColumnName, CBool(Registro(Columna)).ToString)
                            Else
                                Escritor.WriteAttributeString(Columna.ColumnName, Registro(Columna).ToString)
                            End If
                        End If
                    Next
                    Escritor.WriteEndElement()
                Next
                Escritor.WriteEndElement()
                Escritor.WriteEndDocument()
            End Using
        End Sub
    End Class
End Namespace
