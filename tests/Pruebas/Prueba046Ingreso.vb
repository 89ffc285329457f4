Imports Xunit

''' <summary>
''' The start-up behind the licence gate on the store's own database (Sesion.Iniciar): the login
''' through frmLogin as the store's administrator, Main2 with the warehouse chosen, the XML cache and
''' the exchange-rate combo.
''' </summary>
Public Class Prueba046Ingreso

    <Fact>
    Public Sub ElAdministradorEntraALaVentanaPrincipal()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Assert.Contains("MATRIZ", mdi.Text)
            Dim Combo = CType(mdi.GetType().GetProperty("cmbTiposDeCambio", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripComboBox)
            Assert.NotEmpty(Combo.Items)
            Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "TdeMSAT.xml")))
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
