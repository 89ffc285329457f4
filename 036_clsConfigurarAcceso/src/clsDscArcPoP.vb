Imports System.Windows.Forms
Imports System.IO

Namespace Global.aviDscArcPoP
    ''' <summary>
    ''' Herramientas > Descargar archivo llave (046): downloads this installation's key file
    ''' (avicnfg.cfg) from the licence server for the product number the configuration saved
    ''' (AVI7\CNFG\NPRO), as 036's ucConfiguraAcceso does beside its trial registration:
    ''' sp_DescargaArchivoLlaveAVI7 over the central connection, the Llave bytes written to the
    ''' startup folder; any failure shows the program's message and writes nothing.
    ''' </summary>
    Public Class clsDscArcPoP

        Public Sub DescargarArcPrueba()
            Dim oEncDec As New clsProcGenerales.clsEncDec
            Dim oSyraLor As New clsProcGenerales.clsSyraLor
            Dim CC As String = oSyraLor.GetCCG3S()
            Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
            Dim CnBELTAVEL As String = ""
            CnBELTAVEL = oEncDec.DCMP(CC)
            oEncDec.DFZ(CnBELTAVEL, PSW)
            Try
                Dim oDR As OleDb.OleDbDataReader = Nothing
                Using Cnx As New OleDb.OleDbConnection(CnBELTAVEL)
                    Dim cmd As New OleDb.OleDbCommand
                    cmd.Connection = Cnx
                    cmd.CommandTimeout = 60
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandText = "sp_DescargaArchivoLlaveAVI7"
                    cmd.Parameters.AddWithValue("@NumDeProducto", GetSetting("AVI7", "CNFG", "NPRO", "").Trim)
                    Cnx.Open()
                    oDR = cmd.ExecuteReader()
                    If oDR.HasRows Then
                        oDR.Read()
                        If oDR.Item("Resultado") = "OK" Then
                            Dim Archivo() As Byte = oDR.Item("Llave")
                            File.WriteAllBytes(Application.StartupPath & "\avicnfg.cfg", Archivo)
                        Else
                            MsgBox("Ha ocurrido un error al obtener el archivo llave.1.", MsgBoxStyle.Exclamation, "ERROR EN ARCHIVO LLAVE")
                        End If
                    End If
                    oDR.Close()
                End Using
            Catch ex As Exception
                MsgBox("Ha ocurrido un error al obtener el archivo llave.2.", MsgBoxStyle.Exclamation, "ERROR EN ARCHIVO LLAVE")
            End Try
        End Sub

    End Class
End Namespace
