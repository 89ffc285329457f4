Imports Xunit

''' <summary>
''' The return-policy catalogue (002 ucPoliticas on frmPoliticasDeDevolucion) opened as the menu
''' Almacenes > Cajas > Políticas opens it: the four flags of MostrarBotones decide which record
''' buttons can be used, whatever the first page's query gives.
''' </summary>
Public Class Prueba002_aviPoliticas
    Private ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    Private Function Abrir(botones As String) As aviPoliticas.frmPoliticasDeDevolucion
        Dim forma As New aviPoliticas.frmPoliticasDeDevolucion
        With forma.UcPoliticas1
            .SRV = "SERVIDOR\INSTANCIA,1433"
            .BDD = Base
            .MostrarBotones = botones
            .NombreDeUsuario = "CAJERO1"
        End With
        forma.Show()
        Application.DoEvents()
        Return forma
    End Function

    Private Function Habilitado(forma As Form, nombre As String) As Boolean
        Return forma.Controls.Find(nombre, True)(0).Enabled
    End Function

    <Fact>
    Public Sub MostrarBotonesHabilitaSoloLosBotonesPedidos()
        Using forma = Abrir(CStr(1111))
            Assert.True(Habilitado(forma, "btnNuevo"))
            Assert.True(Habilitado(forma, "btnModificar"))
            Assert.True(Habilitado(forma, "btnBorrar"))
        End Using

        ' New and view only: modify and delete stay off.
        Using forma = Abrir("1010")
            Assert.True(Habilitado(forma, "btnNuevo"))
            Assert.False(Habilitado(forma, "btnModificar"))
            Assert.False(Habilitado(forma, "btnBorrar"))
        End Using
    End Sub
End Class
