''' <summary>
''' Herramientas > Generar token (046): registers a new token through 042's clsMantToken
''' (sp_CrearToken) and tells the user its number. Cuenta gets the token's number and
''' XMLUtilizado the procedure's Resultado. A token is taken once by clsUsaTKN.
''' </summary>
Public Class clsCreaTKN

    Public Sub CrearToken(ByVal Servidor As String, ByVal BaseDeDatos As String, ByRef Cuenta As Integer, ByVal Fecha As Date, ByRef XMLUtilizado As Object)
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim MantToken As New clsALVIVIO.clsMantToken

        dr = MantToken.RegistrarToken(BaseDeDatos, Servidor, Cuenta, Fecha)
        If dr.HasRows Then
            dr.Read()
            XMLUtilizado = dr.Item("Resultado").ToString.Trim
            If XMLUtilizado = "OK" Then
                Cuenta = dr.Item("Token")
                MsgBox("Token generado: " + Cuenta.ToString, MsgBoxStyle.Information, "TOKEN GENERADO")
            Else
                MsgBox("Error al generar el Token. [" + dr.Item("MsgError").ToString.Trim + "]", MsgBoxStyle.Critical, "TOKEN NO GENERADO")
            End If
        End If
        dr.Close()
    End Sub

End Class
