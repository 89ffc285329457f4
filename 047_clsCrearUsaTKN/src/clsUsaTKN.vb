''' <summary>
''' Authorisation asked by 057's purchase lists before deleting a document already in stock: shows
''' frmUsarTKN for the document (Cuenta), where a supervisor gives his key or a token made with
''' clsCreaTKN is used. Resultado gets the form's verdict ("S" token used, "OK"/"NOK" supervisor's
''' key); closing the form without either gives "NOK". Returns the authorising user's group.
''' </summary>
Public Class clsUsaTKN

    Public Function UsarToken(ByVal Servidor As String, ByVal BaseDeDatos As String, ByVal Grupo As Integer, ByVal Usuario As Object, ByVal Cuenta As Integer, ByRef Resultado As Object) As Integer
        Dim vtUsarTKN As New frmUsarTKN

        vtUsarTKN.Servidor = Servidor
        vtUsarTKN.BaseDeDatos = BaseDeDatos
        vtUsarTKN.Grupo = Grupo
        vtUsarTKN.Usuario = Usuario
        vtUsarTKN.Cuenta = Cuenta
        vtUsarTKN.ShowDialog()

        Resultado = vtUsarTKN.Resultado
        If Resultado = "" Then Resultado = "NOK"
        UsarToken = vtUsarTKN.GrupoA
        vtUsarTKN.Dispose()
    End Function

End Class
