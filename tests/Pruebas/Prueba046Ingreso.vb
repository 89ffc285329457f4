Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' The start-up behind the licence gate on the store's own database (Sesion.Iniciar): the login
''' through frmLogin as the store's administrator that BaseDeDatos/iniciar.sh creates, Main2 with
''' the warehouse chosen, the XML cache and the exchange-rate combo; Control de ingreso on that store.
''' </summary>
Public Class Prueba046Ingreso

    ''' <summary>
    ''' A warehouse typed in Almacenes > Configurar > Almacenes with its RFC and its fiscal regime
    ''' (picked in the SAT search) is offered at the login: chosen there, the main window shows it in
    ''' its title, with the XML cache written, the local product copy (AVI7Lite.db) made anew from
    ''' the store's products and the exchange-rate combo filled (the national currency at 1 where no
    ''' rate is recorded), and no message. The administrator's group has every option authorised, so
    ''' Main2 leaves every menu of the bar in view.
    ''' </summary>
    <Fact>
    Public Sub SeEntraConElAlmacenCreadoEnSuPantalla()
        Using contestador As New ContestadorDeMensajes
            Dim nombre = "TIENDA " & (Now.Ticks Mod 100000)
            Dim mdi = Sesion.Iniciar()
            Dim Barra = CType(mdi.GetType().GetProperty("mnuMenuPrincipal", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), MenuStrip)
            Assert.All(Barra.Items.OfType(Of ToolStripMenuItem), Sub(m) Assert.True(m.Visible, m.Name))
            Dim lista As Form = Abrir(mdi, "AlmConAlmacenes")
            CuandoAbra("frmAlmacen", Sub(f)
                                         Try
                                             Sesion.Escribir(Caja(f, "tbNombre"), nombre)
                                             Sesion.Escribir(Caja(f, "tbCalle"), "AV. JUAREZ")
                                             Sesion.Escribir(Caja(f, "tbRFC"), "EKU9003173C9")
                                             CType(Caja(f, "cmbMonedaNacional"), ComboBox).SelectedValue = "MXN"
                                             CType(Caja(f, "cmbImpuestoZona"), ComboBox).SelectedIndex = 0
                                             CType(Caja(f, "cmbLDPAsignada"), ComboBox).SelectedIndex = 0
                                             CuandoAbra("frmBuscar", Sub(b)
                                                                         Sesion.Escribir(Caja(b, "tbCadena"), "General de Ley")
                                                                         CType(Caja(b, "btnBuscar"), Button).PerformClick()
                                                                         Dim regimenes = CType(Caja(b, "dgvRegistros"), DataGridView)
                                                                         regimenes.CurrentCell = regimenes.Item(0, 0)
                                                                         CType(Caja(b, "btnAceptar"), Button).PerformClick()
                                                                     End Sub)
                                             ' The regime's search button is on the S.A.T. tab, picked first as the user does.
                                             Dim Buscar = CType(Caja(f, "btnBuscarRegimen"), Button)
                                             Dim Pestana = CType(Buscar.Parent, Control)
                                             While Not TypeOf Pestana Is TabPage
                                                 Pestana = Pestana.Parent
                                             End While
                                             CType(Pestana.Parent, TabControl).SelectedTab = CType(Pestana, TabPage)
                                             Application.DoEvents()
                                             Buscar.PerformClick()
                                             CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                         Finally
                                             If f.Visible Then f.Close()
                                         End Try
                                     End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("numero"))
            Dim almacen As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            Assert.Equal({CObj("EKU9003173C9"), 601}, Consulta("SELECT RFC, ClaveRegimenFiscal FROM AVI002ALM WHERE Almacen = @v", almacen))
            mdi.Dispose()

            contestador.Mensajes.Clear()
            Consulta("INSERT IGNORE INTO AVI015PRO (Producto, Descripcion, CodigoAlterno) VALUES ('L46COPIA', 'PRODUCTO DE LA COPIA LOCAL', 'ALT46')")
            ' A first start without the local copy (its pooled connections closed, so the file really goes).
            Microsoft.Data.Sqlite.SqliteConnection.ClearAllPools()
            IO.File.Delete(clsAVI7NL.clsSQLite.RutaBase)
            mdi = Sesion.Iniciar(almacen)
            Assert.Contains(New clsAVI7NL.clsMantProductos().ProductosPorDescripcion("COPIA LOCAL").Tables("Productos").Rows.Cast(Of DataRow), Function(r) CStr(r("Producto")) & "|" & CStr(r("CodigoAlterno")) = "L46COPIA|ALT46")
            Assert.Contains(nombre, mdi.Text)
            Dim Combo = CType(mdi.GetType().GetProperty("cmbTiposDeCambio", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripComboBox)
            Assert.NotEmpty(Combo.Items)
            Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "TdeMSAT.xml")))
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
            Consulta("DELETE FROM AVI002ALM WHERE Almacen = @v", almacen)
        End Using
    End Sub

    ''' <summary>
    ''' Personal > Control de ingreso opens on the store's first group and user: Asignar password
    ''' takes that user at the first click and keeps the password typed twice. With the
    ''' administrator picked, Resetear clears its password, so the next login asks for a new one
    ''' twice: a confirmation that differs is refused and keeps none; with it the login enters, while
    ''' a wrong one is refused.
    ''' </summary>
    <Fact>
    Public Sub ControlDeIngresoAsignaYReseteaContraseñas()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Dim control As Form = Abrir(mdi, "PerControlDeIngreso")
            Dim usuarios = CType(Caja(control, "lbUsuarios"), ListBox)
            Dim Guardada = Function(perfil As String) CStr(Consulta("SELECT Contraseña FROM AVI091USU WHERE Perfil = @v", perfil)(0))
            Dim primero As String = usuarios.Text.Trim
            Consulta("UPDATE AVI091USU SET Contraseña = '' WHERE Perfil = @v", primero)
            CuandoAbra("frmAsignarPassword", Sub(f)
                                                 Sesion.Escribir(Caja(f, "tbPassword"), "Nueva123")
                                                 Sesion.Escribir(Caja(f, "tbVerificaContraseña"), "Nueva123")
                                                 CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                                 If f.Visible Then f.Close()
                                             End Sub)
            CType(Caja(control, "btnAsignarPassword"), Button).PerformClick()
            Assert.DoesNotContain(contestador.Mensajes, Function(m) m.Contains("Debe seleccionar un usuario primero"))
            Assert.NotEqual("", Guardada(primero))

            CType(Caja(control, "lbGrupos"), ListBox).SelectedItem = "ADMINISTRADORES"
            usuarios.SelectedItem = Sesion.Usuario
            contestador.Respuesta = DialogResult.Yes
            CType(Caja(control, "btnResetearPassword"), Button).PerformClick()
            contestador.Respuesta = DialogResult.OK
            Assert.Equal("", Guardada(Sesion.Usuario))
            control.Close()

            Dim Globales = Sesion.Modulo("mdlDefinicionesGlobales")
            Dim generales = CType(Globales.GetField("dsDGyCP").GetValue(Nothing), DataSet)
            Sesion.Entrar(mdi, generales, 1, Sesion.Usuario, Sesion.Contraseña, "Otra999")
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("La confirmacion no coincide"))
            Assert.Equal("", Guardada(Sesion.Usuario))
            Sesion.Entrar(mdi, generales, 1, Sesion.Usuario, Sesion.Contraseña)
            Assert.NotEqual("", Guardada(Sesion.Usuario))
            contestador.Mensajes.Clear()
            Sesion.Entrar(mdi, generales, 1, Sesion.Usuario, "Otra999")
            Assert.Contains("Credenciales invalidas. Verifique", contestador.Mensajes.Single())
            Assert.Equal("", Globales.GetField("gUsuario").GetValue(Nothing))
            Sesion.Entrar(mdi, generales, 1, Sesion.Usuario, Sesion.Contraseña)
            Assert.Equal(Sesion.Usuario, Globales.GetField("gUsuario").GetValue(Nothing))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' A second start on the same day reads the catalogues back from the day's XML files
    ''' (LeerXMLyLlenarDataSet) instead of the database: each table the first start wrote comes
    ''' back with all its rows.
    ''' </summary>
    <Fact>
    Public Sub OtroIngresoDelDiaLeeLosCatalogosEscritos()
        Dim mdi = Sesion.Iniciar()
        Dim escritos = CType(Sesion.Modulo("mdlDefinicionesGlobales").GetField("dsDGyCP").GetValue(Nothing), DataSet)
        Dim leidos As New DataSet
        Sesion.Modulo("mdlArchivosXML").GetMethod("LeerXMLyLlenarDataSet").Invoke(Nothing, New Object() {leidos})
        Dim Cuenta = Function(ds As DataSet) String.Join(" ", ds.Tables.Cast(Of DataTable).Where(
            Function(t) IO.File.Exists(IO.Path.Combine(Application.StartupPath, t.TableName & ".xml"))).Select(Function(t) t.TableName & ":" & t.Rows.Count).OrderBy(Function(x) x))
        Assert.Equal(Cuenta(escritos), Cuenta(leidos))
        mdi.Dispose()
    End Sub
End Class
