Imports Xunit

''' <summary>
''' Screens of the small shared parts opened from their real menu items of the main
''' window (046 mdiMenuPrincipal, behind the licence gate as in Prueba046Catalogos): each item opens
''' its screen, as a dialog or as a child of the main window, without an error message; a report
''' screen opens with its part's control and, in it, 025's filter panel.
''' </summary>
Public Class Prueba046Pantallas

    <Theory>
    <InlineData("AyuAulaVirtual", "frmVTIndice", Nothing)>
    <InlineData("AlmRepGenFlujoDeEfectivo", "frmRptFlujoEfectivo", "UcFiltroPeriodos1")>
    <InlineData("VenRepGeneralDeVentas", "frmRptGeneralDeVentas", "UcFiltroGeneral1")>
    <InlineData("VenRepProductosVendidos", "frmReporteVXCLI", "UcFiltroVentas11")>
    Public Sub CadaOpcionAbreSuPantalla(opcion As String, forma As String, filtro As String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim vista As String = Nothing
            Dim abierta As Form = Nothing
            ' A dialog is seen (and closed) from inside its own message loop.
            Prueba046Catalogos.CuandoAbra(forma, Sub(f)
                                                     vista = f.Name
                                                     abierta = f
                                                     If f.Modal Then f.Close()
                                                 End Sub)
            Dim item = CType(mdi.GetType().GetProperty(opcion, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
            item.PerformClick()
            Dim limite = Now.AddSeconds(10)
            While vista Is Nothing AndAlso Now < limite
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Equal(forma, vista)
            Assert.Empty(contestador.Mensajes)
            If filtro IsNot Nothing Then
                Assert.Equal(GetType(clsUIFiltros.ucFiltroPeriodos).Assembly, abierta.Controls.Find(filtro, True).Single().GetType().Assembly)
            End If
            If Not abierta.IsDisposed Then abierta.Close()
            mdi.Dispose()
        End Using
    End Sub
End Class
