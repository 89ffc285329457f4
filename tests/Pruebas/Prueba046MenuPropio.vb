Imports System.Reflection
Imports Xunit

''' <summary>
''' The main window's own items (046 mdiMenuPrincipal): Herramientas and Almacenes items that need
''' no other screen part, clicked in the window as Prueba046Catalogos creates it.
''' </summary>
Public Class Prueba046MenuPropio

    Friend Shared Sub Clic(mdi As Form, opcion As String)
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

    ''' <summary>Almacenes > Salir closes the main window with the screens open in it.</summary>
    <Fact>
    Public Sub SalirCierraLaVentanaPrincipalYSusPantallas()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim rejilla = Prueba046Catalogos.Abrir(mdi, "AlmConTiposDeDocumento")
            Clic(mdi, "AlmSalir")
            Assert.True(rejilla.IsDisposed)
            Assert.True(mdi.IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' Almacenes > Cerrar sesión (tests/Arranque, in its own process: the start-up ends it) closes
    ''' the screens open in the main window and runs the start-up again up to the licence dialog,
    ''' which still refuses: the program ends with its own message.
    ''' </summary>
    <Fact>
    Public Sub CerrarSesionCierraLasPantallasYVuelveALaLicencia()
        Dim Lineas = Prueba046Arranque.Arrancar("CerrarSesion")
        Dim Abiertas = Lineas.Where(Function(l) l.StartsWith("ABIERTAS ")).ToList()
        Assert.Equal(2, Abiertas.Count)
        Assert.Contains("frmCatalogoGenerico", Abiertas(0))
        Assert.DoesNotContain("frmCatalogoGenerico", Abiertas(1))
        Assert.Contains("frmConfAcceso", Abiertas(1))
        Assert.Contains("La configuracion inicial no ha sido realizada. El programa terminará.", Lineas.Last(Function(l) l.StartsWith("MENSAJE ")))
        Assert.DoesNotContain(Lineas, Function(l) l = "FORMA frmLogin")
    End Sub

    ''' <summary>
    ''' Herramientas > Ver barra de estado shows or hides the tool bar with its check mark, and keeps
    ''' the choice in the saved settings the start-up reads (AVI7\CNFG\VBE).
    ''' </summary>
    <Fact>
    Public Sub VerBarraDeEstadoGuardaLaEleccion()
        Dim mdi = Prueba046Catalogos.MenuPrincipal()
        Dim item = CType(mdi.GetType().GetProperty("HerrVerBarraDeEstado", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
        Dim barra = CType(mdi.GetType().GetProperty("ToolStrip1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mdi), ToolStrip)
        For Each Esperado In {Not item.Checked, item.Checked}
            Clic(mdi, "HerrVerBarraDeEstado")
            Assert.Equal(Esperado, item.Checked)
            Assert.Equal(Esperado, barra.Visible)
            Assert.Equal(CStr(Esperado), GetSetting("AVI7", "CNFG", "VBE", ""))
        Next
        mdi.Dispose()
    End Sub

    ''' <summary>
    ''' Herramientas > Descargar archivo llave asks the licence server for the key file: the
    ''' stand-in refuses, the user sees the program's message and no key file is written.
    ''' </summary>
    <Fact>
    Public Sub DescargarArchivoLlaveEsRechazado()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Clic(mdi, "HerrDescargarArchivoLlave")
            Assert.Equal({"Ha ocurrido un error al obtener el archivo llave.2. OK ERROR EN ARCHIVO LLAVE"}, contestador.Mensajes)
            Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "avicnfg.cfg")))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Herramientas > Configurar acceso al sistema, with no key file, opens the configuration and
    ''' licence dialog (036); its trial registration is refused by the licence server's stand-in and
    ''' closing the dialog leaves the program running, with no key file.
    ''' </summary>
    <Fact>
    Public Sub ConfigurarAccesoAbreLaLicenciaYNoPasa()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Prueba046Catalogos.CuandoAbra("frmConfAcceso", Sub(f)
                                                               Prueba046Catalogos.Caja(f, "tbNombre").Text = "Prueba de menu"
                                                               Prueba046Catalogos.Caja(f, "tbCelular").Text = "5512345678"
                                                               Prueba046Catalogos.Caja(f, "tbTelefonoFijo").Text = "5587654321"
                                                               Prueba046Catalogos.Caja(f, "tbCorreoElectronico").Text = "prueba@ejemplo.mx"
                                                               Prueba046Catalogos.Caja(f, "tbConfirmarCorreo").Text = "prueba@ejemplo.mx"
                                                               CType(Prueba046Catalogos.Caja(f, "btnRegistrarDatos"), Button).PerformClick()
                                                               f.Close()
                                                           End Sub)
            Clic(mdi, "HerrConfigurarAccesoAlSistema")
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("ERROR AL REGISTRAR CLIENTE"))
            Assert.False(mdi.IsDisposed)
            Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "avicnfg.cfg")))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>Ayuda > Historial de actualizaciones shows the version in use that the start-up read.</summary>
    <Fact>
    Public Sub HistorialDeActualizacionesMuestraLaVersion()
        Dim mdi = Prueba046Catalogos.MenuPrincipal()
        mdi.GetType().Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("VersionAVI7").SetValue(Nothing, "7.3.1.25")
        Clic(mdi, "AyuHistorialDeActualizaciones")
        Dim historial = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmHistorialDeModificaciones")
        Assert.Contains("7.3.1.25", Prueba046Catalogos.Caja(historial, "tbHistorial").Text)
        historial.Close()
        mdi.Dispose()
    End Sub

    ''' <summary>
    ''' Herramientas > Actualizar XMLs writes the local catalogue files from the store database: a
    ''' brand, a department and a colour just recorded, and the SAT months, are in their files, which the
    ''' program's own reader (LeerXMLyLlenarDataSet) loads back; a catalogue with no rows leaves no
    ''' file.
    ''' </summary>
    <Fact>
    Public Sub ActualizarXMLsEscribeLosArchivosDesdeLaBase()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = "MARCA XML " & Now.Ticks
            Dim color As String = "COLOR XML " & Now.Ticks
            Dim departamento As String = "DEPARTAMENTO XML " & Now.Ticks
            Prueba046Catalogos.Consulta("INSERT INTO AVI013MAR (Descripcion, Usuario) VALUES (@v, 'CAJERO1')", marca)
            Prueba046Catalogos.Consulta("INSERT INTO AVI007DEP (Descripcion, Usuario, `Fecha de actualizacion`) VALUES (@v, 'CAJERO1', NOW())", departamento)
            Prueba046Catalogos.Consulta("INSERT INTO AVI039COL (Descripcion, `Color abreviado`, Usuario) VALUES (@v, 'CX', 'CAJERO1')", color)
            Prueba046Catalogos.Consulta("DELETE FROM AVI002ANA")
            IO.File.WriteAllText(IO.Path.Combine(Application.StartupPath, "ANA.xml"), "<ANA />")
            Dim mdi = Sesion.Iniciar()
            ' The item replaces the session's data set (dsDGyCP); the other tests' screens get it back.
            Dim Datos = mdi.GetType().Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("dsDGyCP")
            Dim anterior = Datos.GetValue(Nothing)
            Clic(mdi, "HerrActualizarXMLs")
            Assert.Contains(marca, CType(Datos.GetValue(Nothing), DataSet).Tables("MAR").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Descripcion"))))
            Datos.SetValue(Nothing, anterior)
            Assert.Empty(contestador.Mensajes)
            Assert.Contains(marca, IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "MAR.xml")))
            Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "ANA.xml")))

            Dim leido As New DataSet
            Dim Archivos As Type = mdi.GetType().Assembly.GetType("ALVIVIO.mdlArchivosXML")
            Archivos.GetMethod("LeerXMLyLlenarDataSet").Invoke(Nothing, New Object() {leido})
            Assert.Contains(leido.Tables("MAR").Rows.Cast(Of DataRow), Function(r) CStr(r("Descripcion")) = marca)
            Assert.Contains(leido.Tables("DEP").Rows.Cast(Of DataRow), Function(r) CStr(r("Descripcion")) = departamento AndAlso CDate(r("FechaDeActualizacion")).Date = Today)
            Assert.Contains(leido.Tables("COL").Rows.Cast(Of DataRow), Function(r) CStr(r("Descripcion")) = color AndAlso CStr(r("ColorAbreviado")) = "CX")
            Assert.Equal(18, leido.Tables("MesesSAT").Rows.Count)
            Assert.Equal("Diciembre", leido.Tables("MesesSAT").Rows(11)("Descripcion"))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Herramientas > Seleccionar tapiz: the image picked in the file dialog becomes the main
    ''' window's background and is kept in the saved settings (AVI7\CNFG\PapelTapiz), where the
    ''' next start-up's Main2 finds it.
    ''' </summary>
    <Fact>
    Public Sub SeleccionarTapizPoneYGuardaLaImagen()
        Dim imagen As String = IO.Path.Combine(IO.Path.GetTempPath(), "tapiz" & Now.Ticks & ".png")
        Using mapa As New Bitmap(3, 2)
            mapa.Save(imagen, Imaging.ImageFormat.Png)
        End Using
        Dim mdi = Sesion.Iniciar()
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                If dialogo Is Nothing Then Exit Sub
                reloj.Stop()
                ' Mono's file dialog: the file name box is its editable combo box.
                Dim controles As New List(Of Control) From {dialogo}
                Dim i As Integer = 0
                While i < controles.Count
                    controles.AddRange(controles(i).Controls.Cast(Of Control))
                    i += 1
                End While
                controles.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = imagen
                CType(dialogo.AcceptButton, Button).PerformClick()
            End Sub
        reloj.Start()
        Clic(mdi, "HerrCESeleccionarTapiz")
        reloj.Dispose()
        Assert.Equal(New Size(3, 2), mdi.BackgroundImage.Size)
        Assert.Equal(imagen, GetSetting("AVI7", "CNFG", "PapelTapiz", ""))
        mdi.Dispose()
        ' The next start, in a new process where the wallpaper is not yet known.
        Dim Tapiz = Sesion.Modulo("mdlDefinicionesGlobales").GetField("PapelTapiz")
        Tapiz.SetValue(Nothing, "")
        Sesion.Iniciar().Dispose()
        Assert.Equal(imagen, Tapiz.GetValue(Nothing))
    End Sub

    ''' <summary>
    ''' Herramientas > Ventanas: Vertical places the open screens side by side, Cerrar todo closes
    ''' them all.
    ''' </summary>
    <Fact>
    Public Sub VentanasAcomodaYCierraLasPantallas()
        Dim mdi = Prueba046Catalogos.MenuPrincipal()
        Dim pantallas = {Prueba046Catalogos.Abrir(mdi, "AlmConTiposDeDocumento"), Prueba046Catalogos.Abrir(mdi, "ProProColores")}
        For Each p In pantallas
            p.WindowState = FormWindowState.Normal
        Next
        Clic(mdi, "HerrVenVertical")
        Assert.Equal(0, pantallas.Min(Function(p) p.Left))
        Assert.True(pantallas.Max(Function(p) p.Left) >= pantallas.Min(Function(p) p.Width))
        Clic(mdi, "HerrVenCerrarTodo")
        Assert.All(pantallas, Sub(p) Assert.True(p.IsDisposed))
        Assert.Empty(mdi.MdiChildren)
        mdi.Dispose()
    End Sub

    Private Shared Function ConsultaBase() As String
        Return If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    End Function
    ''' <summary>
    ''' Ayuda > Aula virtual: the catalogue entries marked with a video tutorial (Departamentos,
    ''' Familias, Marcas, Presentaciones, Tipos de merma), double-clicked in the index, hand their
    ''' video to the browser as Almacenes does (here, with no browser, each ends in the same message).
    ''' </summary>
    <Fact>
    Public Sub AulaVirtualAbreLosVideosDeLosCatalogos()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Prueba046Catalogos.CuandoAbra("frmVTIndice",
                Sub(v)
                    Dim arbol = CType(Prueba046Catalogos.Caja(v, "tvIndiceMenu"), TreeView)
                    For Each nodo In {"ndoCRUDAlmacenes", "ndoDepartamentos", "ndoFamilias", "ndoMarcas", "ndoPresentaciones", "ndoTiposDeMerma"}
                        Dim n = arbol.Nodes.Find(nodo, True).First()
                        GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(arbol, {New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 2, 0, 0)})
                        Application.DoEvents()
                    Next
                    v.Close()
                End Sub)
            Clic(mdi, "AyuAulaVirtual")
            Assert.Equal(6, contestador.Mensajes.Count)
            Assert.All(contestador.Mensajes, Sub(m) Assert.Equal(contestador.Mensajes(0), m))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>Alt+P in the main window (KeyPreview) opens Productos > Catálogo, as its menu item does.</summary>
    <Fact>
    Public Sub AltPAbreElCatalogoDeProductos()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            mdi.Focus()
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mdi, {New KeyEventArgs(Keys.Alt Or Keys.P)})
            Application.DoEvents()
            Assert.Contains(mdi.MdiChildren, Function(f) f.Name = "frmCatalogoProductos" AndAlso f.Visible)
            mdi.Dispose()
        End Using
    End Sub
End Class
