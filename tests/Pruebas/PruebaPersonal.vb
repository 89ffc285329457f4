' Exercises the Personal catalogues and the access control from the main menu, comparing what each
' window shows with rows read straight from MariaDB through MySqlConnector. Each test wraps its
' steps in ContestadorDeMensajes, which records the message texts and answers them with its
' Respuesta. Before pressing the button that opens a form, a test registers with
' Prueba046Catalogos.CuandoAbra what to do inside that form, and afterwards it checks the store
' through Consulta. Test data carries a marker built from Now.Ticks so runs do not collide. The
' sign-in tests read and set the program's global fields by reflection.
Imports Xunit
Imports MySqlConnector

''' <summary>
''' Personal > Catálogos and Control de ingreso on the MariaDB of BaseDeDatos/iniciar.sh,
''' from the menu items of the main window behind the licence gate (Prueba046Catalogos.MenuPrincipal).
''' </summary>
Public Class PruebaPersonal
    ''' <summary>
    ''' Uses AVI_BASEDEDATOS when it is set and not empty, else the default test database; Consulta
    ''' and the logins built below share this value, so both address the same database.
    ''' </summary>
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    ''' <summary>The first row of a query on the store database, read straight from MariaDB, or Nothing.</summary>
    Friend Shared Function Consulta(sql As String, ParamArray valores As Object()) As Object()
        ' AVI_MARIADB is read as host:port, with a local default when it is unset.
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        ' Each call opens and disposes its own connection, so no state is shared between queries.
        Using cn As New MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                ' Parameters are named @v0, @v1 and so on in argument order, so the SQL must use
                ' those names; Autorizado passes grupo as @v0 and opcion as @v1.
                For i As Integer = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@v" & i, valores(i))
                Next
                Using lector = cmd.ExecuteReader()
                    ' Only the first row is read. A statement that returns no rows, such as the
                    ' INSERTs and DELETEs the tests send through here, gives Nothing.
                    If Not lector.Read() Then Return Nothing
                    ' The array is sized to the column count, and GetValues fills it, with
                    ' DBNull.Value for NULL columns.
                    Dim fila(lector.FieldCount - 1) As Object
                    lector.GetValues(fila)
                    Return fila
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Finds controls by name through Prueba046Catalogos.Caja, so names are resolved the same way
    ''' as in the other test classes.
    ''' </summary>
    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    Private Shared Sub Pulsar(f As Control, boton As String)
        ' DoEvents lets the forms and refreshes triggered by the click run before the test looks
        ' at the screen.
        CType(Caja(f, boton), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the grid's row whose first cell is llave, as a click on it does.</summary>
    Private Shared Sub Seleccionar(rejilla As DataGridView, llave As Object)
        ' Keys are compared as text because some are numbers and the level key is text; First
        ' throws if no row carries the key.
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(llave))
        ' Setting CurrentCell makes the row current, and DoEvents lets the grid's selection events
        ' run before the next button is pressed.
        rejilla.CurrentCell = fila.Cells(0)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A list of this group with its one-description editor, from its menu item: Nuevo with nothing
    ''' typed is refused and then saved (under the key typed in claveCaja, or the one assigned),
    ''' Modificar brings the record and saves the change, Borrar on its row, confirmed, deletes it;
    ''' the grid follows each step.
    ''' </summary>
    <Theory>
    <InlineData("PerCatGrupos", "frmGrupo", "AVI090GRU", "Grupo", "dgvRegistros", "btnBorrar", "")>
    <InlineData("PerCatTipoDeEmpleado", "frmTipoDeEmpleado", "AVI081TEM", "TipoEmpleado", "dgvRegistros", "btnBorrar", "")>
    <InlineData("PerCatNivelDeEscalafon", "frmNivel", "AVI080NIV", "Nivel", "dgvEmpleados", "btnBaja", "tbNivel")>
    Public Sub CatalogoDeUnaDescripcionDesdeElMenu(opcion As String, editor As String, tabla As String, llave As String, rejilla As String, borrar As String, claveCaja As String)
        Using contestador As New ContestadorDeMensajes
            ' The ticks make the description unique for each run, so the grid lookups below find
            ' only this record.
            Dim descripcion As String = tabla & " " & Now.Ticks
            ' The key "N" plus up to eight digits is typed only when claveCaja names a key box, as
            ' tbNivel does for levels; the other rows pass "" and take the key the store assigns.
            Dim clave As String = "N" & (Now.Ticks Mod 100000000)
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, opcion)
            Dim dgv = CType(Caja(lista, rejilla), DataGridView)

            ' The first Aceptar has an empty description and yields message 0. The key, when there
            ' is one, and the description are then typed, and the second Aceptar saves.
            Prueba046Catalogos.CuandoAbra(editor, Sub(f)
                                                      Pulsar(f, "btnAceptar")
                                                      If claveCaja <> "" Then Caja(f, claveCaja).Text = clave
                                                      Caja(f, "tbDescripcion").Text = descripcion
                                                      Pulsar(f, "btnAceptar")
                                                  End Sub)
            Pulsar(lista, "btnNuevo")
            Assert.Contains("Debe especificar un", contestador.Mensajes(0))
            ' \w+ also matches a text key, so "numero N12345678" gives N12345678 as well as a
            ' numeric key would give its digits.
            Dim numero As String = Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\w+)").Groups(1).Value
            If claveCaja <> "" Then Assert.Equal(clave, numero)
            ' The table and key column come from the test row and are interpolated into the SQL,
            ' while the value is passed as @v0; the backquotes allow the column name with spaces.
            Dim fila = Consulta($"SELECT Descripcion, Usuario, `Fecha de actualizacion` FROM {tabla} WHERE {llave} = @v0", numero)
            Assert.Equal({descripcion, Sesion.Usuario}, fila.Take(2).Select(Function(c) CStr(c)))
            ' Only the date part of the update stamp is compared, so the time of day does not
            ' matter.
            Assert.Equal(Today, CDate(fila(2)).Date)
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = numero AndAlso CStr(r.Cells(1).Value) = descripcion)

            ' The row is selected again before Modificar. The handler keeps the description the
            ' editor brought in traida before changing it, which proves the record was loaded.
            Seleccionar(dgv, numero)
            Dim traida As String = Nothing
            Prueba046Catalogos.CuandoAbra(editor, Sub(f)
                                                      traida = Caja(f, "tbDescripcion").Text
                                                      Caja(f, "tbDescripcion").Text = descripcion & " B"
                                                      Pulsar(f, "btnAceptar")
                                                  End Sub)
            Pulsar(lista, "btnModificar")
            Assert.Equal(descripcion, traida)
            Assert.Contains("[" & numero & "] se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal(descripcion & " B", Consulta($"SELECT Descripcion FROM {tabla} WHERE {llave} = @v0", numero)(0))

            Seleccionar(dgv, numero)
            ' Yes answers the deletion's confirmation. The editor that Borrar opens is accepted as
            ' it came, and only the button named by borrar differs between rows.
            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra(editor, Sub(f) Pulsar(f, "btnAceptar"))
            Pulsar(lista, borrar)
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            ' Nothing from Consulta means the row no longer exists in the store.
            Assert.Null(Consulta($"SELECT Descripcion FROM {tabla} WHERE {llave} = @v0", numero))
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = numero)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>Checks a node of the access tree as a click on its box does (the tree's AfterCheck, by mouse).</summary>
    Private Shared Sub MarcarConElRaton(arbol As TreeView, nodo As TreeNode)
        nodo.Checked = True
        ' Setting Checked from code reports TreeViewAction.Unknown, so the protected OnAfterCheck
        ' is called through reflection with ByMouse, which makes handlers that react only to user
        ' actions run too.
        GetType(TreeView).GetMethod("OnAfterCheck", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(arbol, {New TreeViewEventArgs(nodo, TreeViewAction.ByMouse)})
        Application.DoEvents()
    End Sub

    Private Shared Function Nodos(raiz As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' Walks depth first: each node comes before all its descendants, then the next sibling; an
        ' empty collection gives an empty sequence.
        Return raiz.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(Nodos(n.Nodes)))
    End Function

    Private Shared Function Autorizado(grupo As Integer, opcion As String) As Boolean
        ' The authorisation row is matched through the option's menu name; a missing row counts as
        ' False, and Convert.ToBoolean accepts a numeric or boolean column.
        Dim fila = Consulta("SELECT a.Autorizado FROM AVI092AUT a JOIN AVI093OPC o ON o.Opcion = a.Opcion WHERE a.Grupo = @v0 AND o.`Nombre en el menu` = @v1", grupo, opcion)
        Return fila IsNot Nothing AndAlso Convert.ToBoolean(fila(0))
    End Function

    ''' <summary>
    ''' Personal > Control de ingreso, then the sign-in: the group's Personal options are authorised on
    ''' its tree and applied; the user of the group gets a password (a confirmation that differs is
    ''' refused); a new group copies those authorisations and is deleted again. Then frmLogin refuses
    ''' a wrong password and lets the user in with the right one in the warehouse chosen, and the main
    ''' window's start-up after the login (Main2) shows the group's options only.
    ''' </summary>
    <Fact>
    Public Sub ControlDeIngresoYLaEntradaConSusOpciones()
        Using contestador As New ContestadorDeMensajes
            ' A group listed first ("0 ...") with one user who has no password yet.
            Consulta("DELETE u FROM AVI091USU u JOIN AVI090GRU g ON g.Grupo = u.Grupo WHERE g.Descripcion LIKE '0 %'")
            Consulta("DELETE FROM AVI090GRU WHERE Descripcion LIKE '0 %'")
            Dim perfil As String = "CAJERA" & (Now.Ticks Mod 1000000)
            Consulta("INSERT INTO AVI090GRU (Descripcion, Usuario) VALUES ('0 CAJEROS', 'PRUEBA')")
            ' Consulta gives Nothing for an INSERT, so the new group's key is read back by its
            ' description.
            Dim grupo As Integer = CInt(Consulta("SELECT Grupo FROM AVI090GRU WHERE Descripcion = '0 CAJEROS'")(0))
            Consulta("INSERT INTO AVI091USU (Grupo, Perfil, Nombre, Ubicacion) VALUES (@v0, @v1, 'CAJERA DE PRUEBA', 'CAJA 1')", grupo, perfil)

            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim control As Form = Prueba046Catalogos.Abrir(mdi, "PerControlDeIngreso")
            ' On opening, the window must select the first group and that group's user.
            Assert.Equal("0 CAJEROS", CType(Caja(control, "lbGrupos"), ListBox).Text)
            Assert.Equal(perfil, CType(Caja(control, "lbUsuarios"), ListBox).Text)

            ' The Personal menu and everything under it, for this group.
            Dim arbol = CType(Caja(control, "TreeView1"), TreeView)
            ' Checking Personal by mouse must also check the options under it; the assertion on
            ' "Control de Ingreso" shows that cascade.
            MarcarConElRaton(arbol, Nodos(arbol.Nodes).First(Function(n) n.Text = "Personal"))
            Assert.True(Nodos(arbol.Nodes).First(Function(n) n.Text = "Control de Ingreso").Checked)
            ' Aplicar cambios writes the tree to the store: Personal options become authorised for
            ' the group and the Almacenes menu does not.
            Pulsar(control, "btnAplicarCambios")
            Assert.True(Autorizado(grupo, "PerControlDeIngreso"))
            Assert.True(Autorizado(grupo, "PerCatGrupos"))
            Assert.False(Autorizado(grupo, "mnuAlmacenes"))

            ' The user's password, typed twice, once the user is picked on the list.
            Dim usuarios = CType(Caja(control, "lbUsuarios"), ListBox)
            ' Clearing first makes setting index 0 a real change of selection, so the window's
            ' selection handling runs even if the user was already selected.
            usuarios.ClearSelected()
            usuarios.SelectedIndex = 0
            ' The first Aceptar has a confirmation that differs and gives "no coinciden"; the
            ' second one matches and assigns the password. Closing the form when it is still
            ' visible keeps a dialog left open from holding the button's call.
            Prueba046Catalogos.CuandoAbra("frmAsignarPassword", Sub(f)
                                                                    Caja(f, "tbPassword").Text = "Secreta1"
                                                                    Caja(f, "tbVerificaContraseña").Text = "Secreta2"
                                                                    Pulsar(f, "btnAceptar")
                                                                    Caja(f, "tbVerificaContraseña").Text = "Secreta1"
                                                                    Pulsar(f, "btnAceptar")
                                                                    If f.Visible Then f.Close()
                                                                End Sub)
            Pulsar(control, "btnAsignarPassword")
            Assert.Contains("no coinciden", contestador.Mensajes(0))
            Assert.Contains("ha sido asignada", contestador.Mensajes.Last())
            ' The stored value must not be empty and must not contain the typed text, so the
            ' password is kept in another form than the one typed.
            Dim guardada As String = CStr(Consulta("SELECT Contraseña FROM AVI091USU WHERE Perfil = @v0", perfil)(0))
            Assert.NotEqual("", guardada)
            Assert.DoesNotContain("Secreta1", guardada)

            ' A new group with this group's authorisations; then deleted from a fresh list.
            Prueba046Catalogos.CuandoAbra("frmGrupos", Sub(f)
                                                           ' The name is set again after the source group is
                                                           ' picked and checked, and the assertions below look
                                                           ' for this second text.
                                                           Caja(f, "tbNombreDelGrupo").Text = "0 SUPERVISORE"
                                                           Dim grupos = CType(Caja(f, "clbGrupos"), CheckedListBox)
                                                           ' The item found by IndexOf is selected and then
                                                           ' checked, which marks "0 CAJEROS" as the group
                                                           ' whose authorisations are copied.
                                                           grupos.SelectedIndex = grupos.Items.IndexOf("0 CAJEROS")
                                                           grupos.SetItemChecked(grupos.SelectedIndex, True)
                                                           Caja(f, "tbNombreDelGrupo").Text = "0 SUPERVISORES"
                                                           Pulsar(f, "btnAceptar")
                                                           If f.Visible Then f.Close()
                                                       End Sub)
            Pulsar(control, "btnAgregarGrupo")
            Assert.Contains("0 SUPERVISORES", CType(Caja(control, "lbGrupos"), ListBox).Items.Cast(Of Object).Select(Function(g) CStr(g)))
            Dim copia As Integer = CInt(Consulta("SELECT Grupo FROM AVI090GRU WHERE Descripcion = '0 SUPERVISORES'")(0))
            ' The copy must carry the source's authorisations, with Personal options allowed and
            ' Almacenes not.
            Assert.True(Autorizado(copia, "PerCatGrupos"))
            Assert.False(Autorizado(copia, "mnuAlmacenes"))
            control.Close()
            ' Reopening the window gives group lists read fresh from the store. The new group is
            ' then selected by its text, and Yes answers the deletion's confirmation.
            control = Prueba046Catalogos.Abrir(mdi, "PerControlDeIngreso")
            CType(Caja(control, "lbGrupos"), ListBox).SelectedItem = "0 SUPERVISORES"
            contestador.Respuesta = DialogResult.Yes
            Pulsar(control, "btnEliminarGrupo")
            Assert.Null(Consulta("SELECT Grupo FROM AVI090GRU WHERE Grupo = @v0", copia))
            ' Deleting the group also removes its authorisations, so Autorizado finds no row.
            Assert.False(Autorizado(copia, "PerCatGrupos"))
            control.Close()

            ' The sign-in, with the general data the start-up hands to it (the warehouses to choose).
            Dim Globales As Type = GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales")
            ' dsDGyCP is the data set filled at start-up; it supplies the warehouses that the
            ' login's combo lists.
            Dim generales = CType(Globales.GetField("dsDGyCP").GetValue(Nothing), DataSet)
            Dim login As New ALVIVIO.frmLogin With {.Servidor = "SERVIDOR\INSTANCIA,1433", .BaseDeDatos = Base, .DGyCP = generales}
            ' Earlier messages are cleared so Single below sees only the login's message, and OK
            ' answers it.
            contestador.Mensajes.Clear()
            contestador.Respuesta = DialogResult.OK
            ' Warehouse 1 is chosen. The wrong password gives the one "Credenciales invalidas"
            ' message, and the right password then signs in.
            Prueba046Catalogos.CuandoAbra("frmLogin", Sub(f)
                                                          CType(Caja(f, "cmbAlmacen"), ComboBox).SelectedValue = 1
                                                          Caja(f, "tbUsuario").Text = perfil
                                                          Caja(f, "tbPassword").Text = "Secreta2"
                                                          Pulsar(f, "OK")
                                                          Caja(f, "tbPassword").Text = "Secreta1"
                                                          Pulsar(f, "OK")
                                                          If f.Visible Then f.Close()
                                                      End Sub)
            login.ShowDialog(mdi)
            Assert.Contains("Credenciales invalidas. Verifique", contestador.Mensajes.Single())
            ' A successful sign-in sets the gUsuario and gGrupo globals to the user and the user's
            ' group, and the login keeps the chosen warehouse.
            Assert.Equal(perfil, Globales.GetField("gUsuario").GetValue(Nothing))
            Assert.Equal(grupo, Globales.GetField("gGrupo").GetValue(Nothing))
            Assert.Equal(1, login.Almacen)

            ' The start-up after the login (its summary of debts and credits left aside).
            Dim Resumen = [Delegate].CreateDelegate(GetType(EventHandler), mdi, "tbDisparaMSG_TextChanged")
            Dim disparador = CType(mdi.GetType().GetProperty("tbDisparaMSG", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), Control)
            RemoveHandler disparador.TextChanged, CType(Resumen, EventHandler)
            ' The login does not set gAlmacen here, so it is copied from the login before Main2
            ' runs.
            Globales.GetField("gAlmacen").SetValue(Nothing, login.Almacen)
            ' Main2 is not public and is invoked by reflection; it must return 0.
            Assert.Equal(0, mdi.GetType().GetMethod("Main2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mdi, Nothing))
            ' Finds a menu item property by name, public or not, so the menu can be inspected
            ' after Main2.
            Dim Opcion = Function(nombre As String) CType(mdi.GetType().GetProperty(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
            ' Only the menus the group is authorised for stay Available; Ventas and Almacenes were
            ' never authorised.
            Assert.True(Opcion("mnuPersonal").Available)
            Assert.True(Opcion("PerControlDeIngreso").Available)
            Assert.False(Opcion("mnuAlmacenes").Available)
            Assert.False(Opcion("mnuVentas").Available)
            mdi.Dispose()
            ' The sign-in set the warehouse's report prefix; the other tests' reports start from the program's empty one.
            GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("Prefijo").SetValue(Nothing, "")
        End Using
    End Sub
    ''' <summary>
    ''' Personal > Catálogos > Horarios: Nuevo asks for a day with hours (a schedule with none is
    ''' refused); Monday's and Tuesday's first shifts, each kept with Guardar, are saved with the
    ''' schedule; Modificar brings it and saves the new description, Monday's new exit hour on
    ''' Monday and, once Tuesday is selected, Tuesday's new entry hour on Tuesday only; Borrar
    ''' deletes it with its days.
    ''' </summary>
    <Fact>
    Public Sub HorarioConSusDiasDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim descripcion As String = "TURNO " & Now.Ticks
            ' This test starts from Sesion.Iniciar instead of MenuPrincipal.
            Dim mdi = Sesion.Iniciar()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatHorarios")
            Dim dgv = CType(Caja(lista, "dgvRegistros"), DataGridView)
            ' Hours and minutes sit in separate NumericUpDown boxes, and PonerHora sets one box's
            ' Value.
            Dim PonerHora = Sub(f As Form, nombre As String, valor As Integer) CType(Caja(f, nombre), NumericUpDown).Value = valor

            ' Aceptar with only a description and no day is refused in message 0. Monday (index 0)
            ' gets 9:00–18:30 and is kept with Guardar. Tuesday (index 1) gets 10:00–18:00, with
            ' the minutes left in the boxes, before Aceptar saves.
            Prueba046Catalogos.CuandoAbra("frmHorario", Sub(f)
                                                            Caja(f, "tbDescripcion").Text = descripcion
                                                            Pulsar(f, "btnAceptar")
                                                            CType(Caja(f, "clbSemana"), CheckedListBox).SetItemChecked(0, True)
                                                            PonerHora(f, "nudHHIngreso1", 9)
                                                            PonerHora(f, "nudHHSalida1", 18)
                                                            PonerHora(f, "nudMMSalida1", 30)
                                                            Pulsar(f, "btnGuardar")
                                                            CType(Caja(f, "clbSemana"), CheckedListBox).SetItemChecked(1, True)
                                                            PonerHora(f, "nudHHIngreso1", 10)
                                                            PonerHora(f, "nudHHSalida1", 18)
                                                            Pulsar(f, "btnGuardar")
                                                            Pulsar(f, "btnAceptar")
                                                            If f.Visible Then f.Close()
                                                        End Sub)
            Pulsar(lista, "btnNuevo")
            Assert.Contains("al menos un ingreso y salida", contestador.Mensajes(0))
            ' "Valores guardados" is expected as the third message, which belongs to a Guardar.
            Assert.Contains("Valores guardados", contestador.Mensajes(2))
            Dim numero As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            Assert.Equal(descripcion, Consulta("SELECT Descripcion FROM AVI082HOR WHERE IdHorarioE = @v0", numero)(0))
            ' Index 0 of clbSemana is stored as Dia 1. The entry minute that was never typed reads
            ' 0, so the row holds 9, 0, 18, 30.
            Assert.Equal({9, 0, 18, 30}, Consulta("SELECT HHIngreso1, MMIngreso1, HHSalida1, MMSalida1 FROM AVI082HORD WHERE IdHorarioE = @v0 AND Dia = 1", numero).Select(Function(c) CInt(c)))
            ' A day that was never configured still has a row, with hour 0; without that row,
            ' Consulta would give Nothing and the index would throw.
            Assert.Equal(0, CInt(Consulta("SELECT HHIngreso1 FROM AVI082HORD WHERE IdHorarioE = @v0 AND Dia = 3", numero)(0)))
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)

            Seleccionar(dgv, numero)
            ' The -1 starting values show whether the handler ran and read the boxes.
            Dim traida As Decimal = -1, martes As Decimal = -1
            ' With Monday loaded, the exit hour is read (18) and set to 19, and Guardar keeps it.
            ' Selecting Tuesday loads its boxes, so martes reads 10 before the entry hour becomes
            ' 11.
            Prueba046Catalogos.CuandoAbra("frmHorario", Sub(f)
                                                            traida = CType(Caja(f, "nudHHSalida1"), NumericUpDown).Value
                                                            Caja(f, "tbDescripcion").Text = descripcion & " B"
                                                            PonerHora(f, "nudHHSalida1", 19)
                                                            Pulsar(f, "btnGuardar")
                                                            CType(Caja(f, "clbSemana"), CheckedListBox).SelectedIndex = 1
                                                            martes = CType(Caja(f, "nudHHIngreso1"), NumericUpDown).Value
                                                            PonerHora(f, "nudHHIngreso1", 11)
                                                            Pulsar(f, "btnGuardar")
                                                            Pulsar(f, "btnAceptar")
                                                            If f.Visible Then f.Close()
                                                        End Sub)
            Pulsar(lista, "btnModificar")
            Assert.Equal({18D, 10D}, {traida, martes})
            Assert.Contains("[" & numero & "] se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal(descripcion & " B", Consulta("SELECT Descripcion FROM AVI082HOR WHERE IdHorarioE = @v0", numero)(0))
            ' Monday keeps its entry hour 9 and minutes 30 and has the new exit hour 19.
            Assert.Equal({9, 19, 30}, Consulta("SELECT HHIngreso1, HHSalida1, MMSalida1 FROM AVI082HORD WHERE IdHorarioE = @v0 AND Dia = 1", numero).Select(Function(c) CInt(c)))
            ' Tuesday has the new entry hour 11 and keeps its exit hour 18.
            Assert.Equal({11, 18}, Consulta("SELECT HHIngreso1, HHSalida1 FROM AVI082HORD WHERE IdHorarioE = @v0 AND Dia = 2", numero).Select(Function(c) CInt(c)))
            ' MAX over every later day gives 0 only when all of those days still have zero hours.
            Assert.Equal({0, 0}, Consulta("SELECT MAX(HHIngreso1), MAX(HHSalida1) FROM AVI082HORD WHERE IdHorarioE = @v0 AND Dia > 2", numero).Select(Function(c) CInt(c)))

            Seleccionar(dgv, numero)
            contestador.Respuesta = DialogResult.Yes
            ' Yes answers the deletion's confirmation, and the editor Borrar opens is accepted as
            ' it came.
            Prueba046Catalogos.CuandoAbra("frmHorario", Sub(f)
                                                            Pulsar(f, "btnAceptar")
                                                            If f.Visible Then f.Close()
                                                        End Sub)
            Pulsar(lista, "btnBorrar")
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Consulta("SELECT Descripcion FROM AVI082HOR WHERE IdHorarioE = @v0", numero))
            ' Deleting the schedule also removes its day rows.
            Assert.Null(Consulta("SELECT Dia FROM AVI082HORD WHERE IdHorarioE = @v0", numero))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Personal > Catálogos > Plazas: a position of the warehouse with its group, employee type,
    ''' level, schedule, salary and one activity (one with no description is refused); Modificar
    ''' brings it, shows its schedule and saves the new salary; Borrar deletes it with its activities.
    ''' </summary>
    <Fact>
    Public Sub PlazaConSuActividadDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = CStr(Now.Ticks Mod 100000000)
            ' The group, employee type, level (keyed "P" plus the marker), and a schedule with one
            ' Monday row from 9 to 17 exist before the editor opens, so its combos can hold them.
            Consulta("INSERT INTO AVI090GRU (Descripcion) VALUES (@v0)", "GRUPO " & marca)
            Consulta("INSERT INTO AVI081TEM (Descripcion) VALUES (@v0)", "TIPO " & marca)
            Consulta("INSERT INTO AVI080NIV (Nivel, Descripcion) VALUES (@v0, 'NIVEL DE PLAZA')", "P" & marca)
            ' Consulta gives Nothing for an INSERT, so generated keys are read back by
            ' description.
            Dim grupo As Integer = CInt(Consulta("SELECT Grupo FROM AVI090GRU WHERE Descripcion = @v0", "GRUPO " & marca)(0))
            Dim tipo As Integer = CInt(Consulta("SELECT TipoEmpleado FROM AVI081TEM WHERE Descripcion = @v0", "TIPO " & marca)(0))
            Consulta("INSERT INTO AVI082HOR (Descripcion) VALUES (@v0)", "HORARIO " & marca)
            Dim horario As Integer = CInt(Consulta("SELECT IdHorarioE FROM AVI082HOR WHERE Descripcion = @v0", "HORARIO " & marca)(0))
            Consulta("INSERT INTO AVI082HORD (IdHorarioE, Dia, HHIngreso1, HHSalida1) VALUES (@v0, 1, 9, 17)", horario)
            Dim descripcion As String = "CAJERO " & marca
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatPlazas")
            Dim dgv = CType(Caja(lista, "dgvRegistros"), DataGridView)

            ' The first Aceptar has no description and is refused in message 0. The combos are
            ' then set by SelectedValue, which needs those values in each combo's list. The
            ' frmActividad handler is registered before btnAgregar, which opens that form.
            Prueba046Catalogos.CuandoAbra("frmPlaza", Sub(f)
                                                          Pulsar(f, "btnAceptar")
                                                          Caja(f, "tbDescripcion").Text = descripcion
                                                          CType(Caja(f, "cmbGrupos"), ComboBox).SelectedValue = grupo
                                                          CType(Caja(f, "cmbTiposEmpleado"), ComboBox).SelectedValue = tipo
                                                          CType(Caja(f, "cmbNiveles"), ComboBox).SelectedValue = "P" & marca
                                                          CType(Caja(f, "cmbHorarios"), ComboBox).SelectedValue = horario
                                                          Caja(f, "tbSueldo").Text = "1500"
                                                          Caja(f, "tbPorcComision").Text = "2"
                                                          Prueba046Catalogos.CuandoAbra("frmActividad", Sub(a)
                                                                                                            Caja(a, "tbActividad").Text = "ATENDER LA CAJA"
                                                                                                            Pulsar(a, "btnAceptar")
                                                                                                        End Sub)
                                                          Pulsar(f, "btnAgregar")
                                                          Pulsar(f, "btnAceptar")
                                                          If f.Visible Then f.Close()
                                                      End Sub)
            Pulsar(lista, "btnNuevo")
            Assert.Contains("Debe especificar una descripcion para la plaza", contestador.Mensajes(0))
            Dim numero As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            Dim fila = Consulta("SELECT Almacen, Descripcion, Grupo, TipoEmpleado, Nivel, Sueldo, PorcentajeComision, Horario, Usuario FROM AVI084PLA WHERE Plaza = @v0", numero)
            ' Decimal columns go through CInt, so a stored 1500.00 compares as "1500"; every other
            ' column is compared as text.
            Assert.Equal({"1", descripcion, CStr(grupo), CStr(tipo), "P" & marca, "1500", "2", CStr(horario), Sesion.Usuario},
                         fila.Select(Function(c) If(TypeOf c Is Decimal, CStr(CInt(c)), CStr(c))))
            ' The one activity added in the editor is stored under the new position's key.
            Assert.Equal("ATENDER LA CAJA", Consulta("SELECT Descripcion FROM AVI084PLAA WHERE Plaza = @v0", numero)(0))
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)

            Seleccionar(dgv, numero)
            Dim traida As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmPlaza", Sub(f)
                                                          ' traida collects the description, the number of
                                                          ' activity rows and, from the nested handler, the
                                                          ' schedule's description, giving "CAJERO
                                                          ' 12345678|1|HORARIO 12345678" when the marker is
                                                          ' 12345678.
                                                          traida = Caja(f, "tbDescripcion").Text & "|" & CType(Caja(f, "dgvActividades"), DataGridView).Rows.Count
                                                          ' The nested handler reads the schedule that
                                                          ' btnHorario shows and closes it, so the position's
                                                          ' editor can continue.
                                                          Prueba046Catalogos.CuandoAbra("frmHorario", Sub(h)
                                                                                                          traida &= "|" & Caja(h, "tbDescripcion").Text
                                                                                                          h.Close()
                                                                                                      End Sub)
                                                          Pulsar(f, "btnHorario")
                                                          Caja(f, "tbSueldo").Text = "1800"
                                                          Pulsar(f, "btnAceptar")
                                                          If f.Visible Then f.Close()
                                                      End Sub)
            Pulsar(lista, "btnModificar")
            Assert.Equal(descripcion & "|1|HORARIO " & marca, traida)
            Assert.Equal(1800D, CDec(Consulta("SELECT Sueldo FROM AVI084PLA WHERE Plaza = @v0", numero)(0)))
            ' Saving the change keeps exactly one activity row for the position.
            Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM AVI084PLAA WHERE Plaza = @v0", numero)(0)))

            Seleccionar(dgv, numero)
            ' Yes answers the deletion's confirmation, and the editor is accepted as it came.
            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra("frmPlaza", Sub(f)
                                                          Pulsar(f, "btnAceptar")
                                                          If f.Visible Then f.Close()
                                                      End Sub)
            Pulsar(lista, "btnBorrar")
            Assert.Null(Consulta("SELECT Descripcion FROM AVI084PLA WHERE Plaza = @v0", numero))
            ' Deleting the position also removes its activities.
            Assert.Null(Consulta("SELECT Descripcion FROM AVI084PLAA WHERE Plaza = @v0", numero))
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' A position deleted at another register while Modificar has it open: the store refuses the
    ''' change and the editor stays open, without an error.
    ''' </summary>
    <Fact>
    Public Sub PlazaBorradaMientrasSeModificaDejaElEditorAbierto()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = CStr(Now.Ticks Mod 100000000)
            Consulta("INSERT INTO AVI090GRU (Descripcion) VALUES (@v0)", "GRUPO " & marca)
            Consulta("INSERT INTO AVI081TEM (Descripcion) VALUES (@v0)", "TIPO " & marca)
            Consulta("INSERT INTO AVI080NIV (Nivel, Descripcion) VALUES (@v0, 'NIVEL DE PLAZA')", "P" & marca)
            Consulta("INSERT INTO AVI082HOR (Descripcion) VALUES (@v0)", "HORARIO " & marca)
            ' The position is inserted directly with INSERT … SELECT from the group, type and
            ' schedule found by their descriptions, so it is in the list when the window opens.
            Consulta("INSERT INTO AVI084PLA (Almacen, Descripcion, Grupo, TipoEmpleado, Nivel, FechaCreacion, Horario) SELECT 1, @v0, g.Grupo, t.TipoEmpleado, @v1, NOW(), h.IdHorarioE FROM AVI090GRU g, AVI081TEM t, AVI082HOR h WHERE g.Descripcion = @v2 AND t.Descripcion = @v3 AND h.Descripcion = @v4",
                     "PUESTO " & marca, "P" & marca, "GRUPO " & marca, "TIPO " & marca, "HORARIO " & marca)
            Dim numero As Integer = CInt(Consulta("SELECT Plaza FROM AVI084PLA WHERE Descripcion = @v0", "PUESTO " & marca)(0))
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatPlazas")
            Seleccionar(CType(Caja(lista, "dgvRegistros"), DataGridView), numero)
            Dim abierto As Boolean = False
            Prueba046Catalogos.CuandoAbra("frmPlaza", Sub(f)
                                                          ' The row is deleted inside the handler, after the
                                                          ' editor has loaded it, so Aceptar saves against a
                                                          ' position that no longer exists.
                                                          Consulta("DELETE FROM AVI084PLA WHERE Plaza = @v0", numero)
                                                          Caja(f, "tbSueldo").Text = "1800"
                                                          ' If Aceptar throws InvalidCastException, abierto
                                                          ' stays False and the assertion below fails; the
                                                          ' form is closed in every case so Modificar returns.
                                                          Try
                                                              Pulsar(f, "btnAceptar")
                                                              abierto = f.Visible
                                                          Catch ex As InvalidCastException
                                                          End Try
                                                          f.Close()
                                                      End Sub)
            Pulsar(lista, "btnModificar")
            Assert.True(abierto)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' A password reset in Control de ingreso, then the first sign-in: frmLogin asks for the new
    ''' password's confirmation, stores it, and the user signs in with it the next time.
    ''' </summary>
    <Fact>
    Public Sub ContraseñaReseteadaSePideEnElPrimerIngreso()
        Using contestador As New ContestadorDeMensajes
            ' Groups starting with "0 " and their users are cleared first, as in the sign-in test
            ' above.
            Consulta("DELETE u FROM AVI091USU u JOIN AVI090GRU g ON g.Grupo = u.Grupo WHERE g.Descripcion LIKE '0 %'")
            Consulta("DELETE FROM AVI090GRU WHERE Descripcion LIKE '0 %'")
            Dim perfil As String = "VENDEDOR" & (Now.Ticks Mod 1000000)
            Consulta("INSERT INTO AVI090GRU (Descripcion, Usuario) VALUES ('0 VENDEDORES', 'PRUEBA')")
            Dim grupo As Integer = CInt(Consulta("SELECT Grupo FROM AVI090GRU WHERE Descripcion = '0 VENDEDORES'")(0))
            ' The user starts with a non-empty password so the reset below has something to clear.
            Consulta("INSERT INTO AVI091USU (Grupo, Perfil, Nombre, Ubicacion, Contraseña) VALUES (@v0, @v1, 'VENDEDOR', 'PISO', '4142')", grupo, perfil)

            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim control As Form = Prueba046Catalogos.Abrir(mdi, "PerControlDeIngreso")
            Dim usuarios = CType(Caja(control, "lbUsuarios"), ListBox)
            usuarios.ClearSelected()
            usuarios.SelectedIndex = 0
            ' Yes answers the reset confirmation, which must be the only message; afterwards the
            ' stored password must be empty.
            contestador.Respuesta = DialogResult.Yes
            Pulsar(control, "btnResetearPassword")
            Assert.Contains("será reseteada", contestador.Mensajes.Single())
            Assert.Equal("", Consulta("SELECT Contraseña FROM AVI091USU WHERE Perfil = @v0", perfil)(0))
            control.Close()

            Dim Globales As Type = GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales")
            ' Each call builds a new login and types the user and password. When a confirmation is
            ' given, the verify box must be visible after the first OK, and the confirmation is
            ' sent with a second OK. gUsuario is emptied before each sign-in, so the assertion
            ' after it shows that this sign-in set it.
            Dim Ingresar = Sub(clave As String, confirmacion As String)
                               Dim login As New ALVIVIO.frmLogin With {.Servidor = "SERVIDOR\INSTANCIA,1433", .BaseDeDatos = Base, .DGyCP = CType(Globales.GetField("dsDGyCP").GetValue(Nothing), DataSet)}
                               Prueba046Catalogos.CuandoAbra("frmLogin", Sub(f)
                                                                             Caja(f, "tbUsuario").Text = perfil
                                                                             Caja(f, "tbPassword").Text = clave
                                                                             Pulsar(f, "OK")
                                                                             If confirmacion <> "" Then
                                                                                 Assert.True(Caja(f, "tbVerificaContraseña").Visible)
                                                                                 Caja(f, "tbVerificaContraseña").Text = confirmacion
                                                                                 Pulsar(f, "OK")
                                                                             End If
                                                                             If f.Visible Then f.Close()
                                                                         End Sub)
                               Globales.GetField("gUsuario").SetValue(Nothing, "")
                               login.ShowDialog(mdi)
                           End Sub
            contestador.Mensajes.Clear()
            contestador.Respuesta = DialogResult.OK
            ' The first sign-in after the reset stores the typed password, so the column is no
            ' longer empty.
            Ingresar("Nueva1", "Nueva1")
            Assert.Equal(perfil, Globales.GetField("gUsuario").GetValue(Nothing))
            Assert.NotEqual("", Consulta("SELECT Contraseña FROM AVI091USU WHERE Perfil = @v0", perfil)(0))
            ' The second sign-in needs no confirmation and must produce no message at all.
            Ingresar("Nueva1", "")
            Assert.Equal(perfil, Globales.GetField("gUsuario").GetValue(Nothing))
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
