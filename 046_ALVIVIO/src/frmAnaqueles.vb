''' <summary>
''' Hosts the shelves control; on closing it reloads general data from the database and rebuilds the
''' cached XML tables from it.
''' </summary>
Public Class frmAnaqueles

    Private Sub frmAnaqueles_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

            dsDGyCP = New DataSet

            ' Errors only show a message; the close is never cancelled.
            dsDGyCP = oMantGenerales.DSConsultaDatosGenerales(gBaseDeDatos, gServer)
            CrearTablasYArchivosXML(dsDGyCP)

        Catch ex As Exception
            MsgBox("Error al refrescar la informacion de Anaqueles XML. " & ex.Message, MsgBoxStyle.Critical, "ANAQUELES")
        End Try

    End Sub
End Class
