Imports System.Reflection
Imports Xunit

''' <summary>
''' The main window's own items (046 mdiMenuPrincipal): Herramientas and Almacenes items that need
''' no other screen part, clicked in the window as Prueba046Catalogos creates it.
''' </summary>
Public Class Prueba046MenuPropio

    Private Shared Sub Clic(mdi As Form, opcion As String)
        Dim item = CType(mdi.GetType().GetProperty(opcion, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Herramientas > Generar token makes a token (047 clsCreaTKN) and shows its number; 057's
    ''' authorisation (clsUsaTKN.UsarToken) uses it for a document from frmUsarTKN's Usar Token
    ''' button, once: a second use gets the program's error and, the form closed, "NOK".
    ''' </summary>
    <Fact>
    Public Sub UnTokenGeneradoSeUsaUnaSolaVez()
        Using contestador As New ContestadorDeMensajes
            Prueba046Catalogos.Consulta("UPDATE Tokens SET `Fecha de uso` = NOW() WHERE `Fecha de uso` IS NULL")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Clic(mdi, "HerrGenerarToken")
            Dim token As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "Token generado: (\d+)").Groups(1).Value)
            Assert.Equal(Today, CDate(Prueba046Catalogos.Consulta("SELECT Fecha FROM Tokens WHERE Token = @v AND `Fecha de uso` IS NULL", token)(0)).Date)

            Dim usa As New clsCrearUsaTKN.clsUsaTKN
            Dim veredicto As Object = Nothing
            Prueba046Catalogos.CuandoAbra("frmUsarTKN", Sub(f) CType(Prueba046Catalogos.Caja(f, "btnUsarToken"), Button).PerformClick())
            usa.UsarToken("SERVIDOR", ConsultaBase(), 1, "CAJERO1", 77, veredicto)
            Assert.Equal("S", veredicto)
            Assert.Equal(77, CInt(Prueba046Catalogos.Consulta("SELECT `Cuenta de uso` FROM Tokens WHERE Token = @v", token)(0)))

            Prueba046Catalogos.CuandoAbra("frmUsarTKN", Sub(f)
                                                            CType(Prueba046Catalogos.Caja(f, "btnUsarToken"), Button).PerformClick()
                                                            f.Close()
                                                        End Sub)
            usa.UsarToken("SERVIDOR", ConsultaBase(), 1, "CAJERO1", 78, veredicto)
            Assert.Contains("Error al utilizar el Token. [No hay token disponible]", contestador.Mensajes.Last())
            Assert.Equal("NOK", veredicto)
            mdi.Dispose()
        End Using
    End Sub

    Private Shared Function ConsultaBase() As String
        Return If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    End Function
End Class
