' Asks a licensing database, through a stored procedure keyed by client number, for a serial and
' returns it trimmed. A NOK reply raises a message box, so the method expects an interactive
' desktop session.
Namespace clsAVI7N
Public Class clsNumerosDeLicencia

    Public Function SolicitaNumeroDeProducto(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As String
        Dim wSerial As String = ""
        Dim cnx As New OleDb.OleDbConnection
        Dim sCnx As String = "Provider=SqlOleDB;" &
                             "Data Source=licencias.example,35777; " &
                             "Initial Catalog=ControlBELTAVEL; " &
                             "User Id=sa; " &
                             "Password=<PASSWORD>"
        Dim sCmd As String = "sp_SolicitaNumDeProductoAVI7"
        Dim dtrDatos As OleDb.OleDbDataReader = Nothing

        ' Any exception while connecting or reading is caught and dropped, leaving wSerial as it
        ' was at that moment.
        Try
            Using cnx1 As New OleDb.OleDbConnection(sCnx)
                Dim cmd As New OleDb.OleDbCommand With {
                        .Connection = cnx1,
                        .CommandTimeout = 60,
                        .CommandType = CommandType.StoredProcedure,
                        .CommandText = sCmd
                    }
                cmd.Parameters.AddWithValue("@Cliente", Cliente)
                cnx1.Open()
                dtrDatos = cmd.ExecuteReader()
                ' Only the first row is read; if there are no rows, wSerial keeps its initial
                ' value.
                If dtrDatos.HasRows Then
                    dtrDatos.Read()
                    ' The NOK marker is compared after trimming, so a padded reply still matches.
                    If dtrDatos.Item("BELTAVELSerial").ToString.Trim = "NOK" Then
                        MsgBox("Ocurrio un error al obtener el numero de serie de prueba. Comuniquese al area de soporte de www.soporte.example para asesoria. Gracias.",
                               MsgBoxStyle.Information, "ERROR AL OBTENER SERIE DE PRUEBA")
                    Else
                        wSerial = dtrDatos.Item("BELTAVELSerial").ToString.Trim
                    End If
                End If
                dtrDatos.Close()
                cnx1.Close()
            End Using
        Catch ex As Exception
        End Try

        ' Returns the serial, or wSerial's initial value when there were no rows, the reply was
        ' NOK or an exception occurred.
        Return wSerial

    End Function

End Class
End Namespace
