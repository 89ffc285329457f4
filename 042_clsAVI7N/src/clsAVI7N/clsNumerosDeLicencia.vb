Imports System.Data.OleDb
Imports clsProcGenerales.clsEncDec
Imports clsProcGenerales.clsSyraLor

Namespace clsAVI7N
Public Class clsNumerosDeLicencia
    Public Function SolicitaNumeroDeProducto(ByVal BDD As String,
                                             ByVal SVR As String,
                                             ByVal Cliente As Integer) As String
        Dim Serial As String = ""
        Dim cn As New OleDbConnection
        Dim ED As New clsProcGenerales.clsEncDec
        Dim BELTAVEL As New clsProcGenerales.clsSyraLor
        Dim CCG3S As String = BELTAVEL.GetCCG3S
        Dim DescomponeBELTAVEL = "G" & BELTAVEL.GetBELTAVEL & "S"
        Dim LibDatos As String = ""
        LibDatos = CStr(ED.DCMP(CCG3S))
        ED.DFZ(LibDatos, DescomponeBELTAVEL)
        Dim RDR As OleDbDataReader = Nothing
        Try
            Using cnx As New OleDbConnection(LibDatos)
                Dim cmd As New OleDbCommand
                cmd.Connection = cnx
                cmd.CommandTimeout = 60
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "sp_SolicitaNumDeProductoAVI7"
                cmd.Parameters.AddWithValue("@Cliente", Cliente)
                cnx.Open()
                RDR = cmd.ExecuteReader
                If RDR.HasRows Then
                    RDR.Read()
                    ' Only the first row is read. A BELTAVELSerial of NOK shows a message box and
                    ' leaves Serial empty, and any other value becomes the result.
                    If RDR("BELTAVELSerial").ToString.Trim = "NOK" Then
                        MsgBox("Ocurrio un error al obtener el numero de serie de prueba. Comuniquese al area de soporte de www.soporte.example para asesoria. Gracias.", MsgBoxStyle.Information, "ERROR AL OBTENER SERIE DE PRUEBA")
                    Else
                        Serial = RDR("BELTAVELSerial").ToString.Trim
                    End If
                End If
                RDR.Close()
                cnx.Close()
            End Using
        Catch ex As Exception
        End Try
        ' An empty string comes back when no row is returned, when the procedure answers NOK, or
        ' when anything in the Try block throws, so callers cannot tell these cases apart.
        Return Serial
    End Function
End Class
End Namespace
