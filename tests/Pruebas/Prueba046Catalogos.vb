Imports System.Reflection
Imports Xunit
Imports MySqlConnector

''' <summary>
''' The catalogue menus of the main window (046 mdiMenuPrincipal) on the MariaDB of
''' BaseDeDatos/iniciar.sh. The window comes from the program's start-up behind the licence gate
''' (Sesion.Iniciar); its menu items are clicked as the user clicks them, the grid they open is read, and its record buttons open the editors.
''' </summary>
Public Class Prueba046Catalogos
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    ''' <summary>The first row of a query on the store database, read straight from MariaDB, or Nothing.</summary>
    Friend Shared Function Consulta(sql As String, Optional valor As Object = Nothing) As Object()
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        Using cn As New MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@v", valor)
                Using lector = cmd.ExecuteReader()
                    If Not lector.Read() Then Return Nothing
                    Dim valores(lector.FieldCount - 1) As Object
                    lector.GetValues(valores)
                    Return valores
                End Using
            End Using
        End Using
    End Function

    ''' <summary>The main window after the program's start-up behind the licence gate (Sesion.Iniciar).</summary>
    Friend Shared Function MenuPrincipal() As ALVIVIO.mdiMenuPrincipal
        Return Sesion.Iniciar()
    End Function

    ''' <summary>Clicks a menu item of the main window and returns the child window it opened.</summary>
    Friend Shared Function Abrir(mdi As Form, opcion As String) As Form
        Dim antes = mdi.MdiChildren.ToList()
        Dim item = CType(mdi.GetType().GetProperty(opcion, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
        item.PerformClick()
        Application.DoEvents()
        Return mdi.MdiChildren.Except(antes).Single()
    End Function

    Friend Shared Function Caja(f As Control, nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    ''' <summary>
    ''' Runs accion on the form named nombre as soon as it is visible (the editors open as modal
    ''' dialogs, so the test acts from a timer inside their message loop).
    ''' </summary>
    Friend Shared Sub CuandoAbra(nombre As String, accion As Action(Of Form))
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = nombre AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                reloj.Stop()
                reloj.Dispose()
                Esperas.Remove(reloj)
                accion(f)
            End Sub
        Esperas.Add(reloj)
        reloj.Start()
    End Sub

    ''' <summary>The waits of CuandoAbra not yet met.</summary>
    Private Shared ReadOnly Esperas As New List(Of System.Windows.Forms.Timer)

    ''' <summary>
    ''' Ends the waits a finished test left unmet and closes the windows it left open, so that they
    ''' don't act in the next test.
    ''' </summary>
    Friend Shared Sub OlvidarLaPruebaAnterior()
        For Each reloj In Esperas.ToList()
            reloj.Stop()
            reloj.Dispose()
        Next
        Esperas.Clear()
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible Then f.Close()
        Next
        Application.DoEvents()
    End Sub

    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the grid's row whose first cell is llave, as a click on it does.</summary>
    Private Sub Seleccionar(rejilla As DataGridView, llave As Object)
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(llave))
        rejilla.CurrentCell = fila.Cells(0)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each catalogue item of the Almacenes, Productos and Terceros menus opens its grid as a child
    ''' of the main window, and the grid loads its first page from the database (its columns are
    ''' the ones it asks for) without an error message.
    ''' </summary>
    <Theory>
    <InlineData("AlmConTiposDeDocumento", "frmCatalogoGenerico", "TipoDeDocumento,Descripcion")>
    <InlineData("AlmCatDepartamentos", "frmCatalogoGenerico", "Departamento,Descripcion")>
    <InlineData("AlmCatFamilias", "frmCatalogoGenerico1", "Familia,Descripcion")>
    <InlineData("AlmCatPresentaciones", "frmCatalogoGenerico", "Presentacion,Descripcion")>
    <InlineData("AlmCatTiposDeMerma", "frmCatalogoGenerico", "TipoDeMerma,Descripcion")>
    <InlineData("AlmCajMembretes", "frmCatalogoGenerico", "Membrete,Descripcion")>
    <InlineData("AlmCajLeyendas", "frmCatalogoGenerico", "Leyenda,Descripcion")>
    <InlineData("AlmCajCotizadores", "frmCatalogoGenerico2", "Almacen,Cotizador")>
    <InlineData("AlmCajCajas", "frmCatalogoGenerico2", "Almacen,Caja")>
    <InlineData("AlmCajPoliticas", "frmPoliticasDeDevolucion", "IdPoliticaE,Descripcion")>
    <InlineData("ProPGPorcentajesGenerales", "frmCatalogoGenerico", "Lista,Porcentaje")>
    <InlineData("ProPGImpuestosAplicablesSAT", "frmCatalogoGenerico", "Impuesto,Porcentaje")>
    <InlineData("ProProMarcas", "frmCatalogoGenerico", "Marca,Descripcion")>
    <InlineData("ProProPresentaciones", "frmCatalogoGenerico", "Presentacion,Descripcion")>
    <InlineData("ProProUnidadesDeMedidaSAT", "frmCatalogoGenerico", "ClaveUnidad,Nombre")>
    <InlineData("ProProColores", "frmCatalogoGenerico", "Color,Descripcion")>
    <InlineData("ProProTallas", "frmCatalogoGenerico", "Talla,Descripcion")>
    <InlineData("TerBanCatalogoSAT", "frmCatalogoGenerico", "Banco,Descripcion")>
    <InlineData("TerProCatalogo", "frmCatalogoGenerico", "Proveedor,Nombre")>
    Public Sub CadaOpcionDeCatalogoAbreSuRejilla(opcion As String, forma As String, columnas As String)
        Using contestador As New ContestadorDeMensajes
            ' The families grid lists the families of the department picked above it.
            If opcion = "AlmCatFamilias" AndAlso Consulta("SELECT Departamento FROM AVI007DEP") Is Nothing Then
                Consulta("INSERT INTO AVI007DEP (Descripcion, Usuario) VALUES ('GENERAL', 'CAJERO1')")
            End If
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, opcion)
            Assert.Equal(forma, rejilla.Name)
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)
            Assert.Equal(columnas, String.Join(",", dgv.Columns.Cast(Of DataGridViewColumn).Take(2).Select(Function(c) c.HeaderText)))
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A simple catalogue's job from its menu item: Nuevo opens the editor in add mode, the record is
    ''' typed and saved (table row with user and date, and the grid shows it); Modificar on its row
    ''' brings it and saves the change; Borrar on its row, confirmed, deletes it.
    ''' </summary>
    <Theory>
    <InlineData("AlmCatMarcas", "frmMarcas", "AVI013MAR", "Marca", "", "")>
    <InlineData("ProProColores", "frmColores", "AVI039COL", "Color", "tbColorAbreviado", "Color abreviado")>
    <InlineData("ProProTallas", "frmTallas", "AVI046TAL", "Talla", "tbMedidaAbreviada", "Medida abreviada")>
    <InlineData("AlmCatDepartamentos", "frmDepartamentos", "AVI007DEP", "Departamento", "tbObservaciones", "Observaciones")>
    <InlineData("AlmCatPresentaciones", "frmPresentaciones", "AVI009PRE", "Presentacion", "chkFracciones", "Permite fracciones")>
    Public Sub AgregaModificaYBorraDesdeElMenu(opcion As String, editor As String, tabla As String, llave As String, otraCaja As String, otraColumna As String)
        Using contestador As New ContestadorDeMensajes
            Dim descripcion As String = tabla & " " & Now.Ticks
            ' A second box (a check box reads back as "1").
            Dim casilla As Boolean = otraCaja.StartsWith("chk")
            Dim otro As String = If(otraCaja = "", "", If(casilla, "1", "AB" & (Now.Ticks Mod 1000)))
            Dim columnas As String = "Descripcion, " & If(otraColumna = "", "''", "CONCAT(`" & otraColumna & "`" & If(casilla, " + 0", "") & ")") & ", Usuario, `Fecha de actualizacion`"
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, opcion)
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)

            ' Nuevo: the editor opens in add mode; the record is typed and accepted.
            CuandoAbra(editor, Sub(f)
                                   Caja(f, "tbDescripcion").Text = descripcion
                                   If casilla Then
                                       CType(Caja(f, otraCaja), CheckBox).Checked = True
                                   ElseIf otraCaja <> "" Then
                                       Caja(f, otraCaja).Text = otro
                                   End If
                                   Aceptar(f)
                               End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Dim numero As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            Dim fila = Consulta($"SELECT {columnas} FROM {tabla} WHERE {llave} = @v", numero)
            Assert.Equal(descripcion, fila(0))
            Assert.Equal(otro, fila(1))
            Assert.Equal(Sesion.Usuario, fila(2))
            Assert.Equal(Today, CDate(fila(3)).Date)
            ' The grid reloads its page when the editor closes: the new record is on it.
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero AndAlso CStr(r.Cells(1).Value) = descripcion)

            ' Modificar the selected row: the editor brings the record, the new text is saved.
            Seleccionar(dgv, numero)
            Dim traida As String = Nothing
            CuandoAbra(editor, Sub(f)
                                   traida = Caja(f, "tbDescripcion").Text
                                   Caja(f, "tbDescripcion").Text = descripcion & " FINA"
                                   Aceptar(f)
                               End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal(descripcion, traida)
            Assert.Contains("[" & numero & "] se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal(descripcion & " FINA", Consulta($"SELECT Descripcion FROM {tabla} WHERE {llave} = @v", numero)(0))

            ' Borrar the selected row, confirming the question.
            Seleccionar(dgv, numero)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra(editor, Sub(f) Aceptar(f))
            CType(Caja(rejilla, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Consulta($"SELECT Descripcion FROM {tabla} WHERE {llave} = @v", numero))
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Waste types (Almacenes > Catalogos > Tipos de Merma): the user types the two-character key;
    ''' the editor adds, modifies and deletes it from the grid's buttons.
    ''' </summary>
    <Fact>
    Public Sub TiposDeMermaConSuClaveDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Consulta("DELETE FROM AVI018TDM WHERE TipoDeMerma = @v", "ZQ")
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, "AlmCatTiposDeMerma")
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)

            ' A key that is not two characters is refused.
            CuandoAbra("frmTiposDeMerma", Sub(f)
                                              Caja(f, "tbClave").Text = "Z"
                                              Caja(f, "tbDescripcion").Text = "CADUCIDAD"
                                              Aceptar(f)
                                              Caja(f, "tbClave").Text = "ZQ"
                                              Aceptar(f)
                                          End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Assert.Contains("clave de dos digitos", contestador.Mensajes(0))
            Assert.Contains("El registro se grabo con la clave ZQ", contestador.Mensajes.Last())
            Assert.Equal("CADUCIDAD", Consulta("SELECT Descripcion FROM AVI018TDM WHERE TipoDeMerma = @v", "ZQ")(0))
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "ZQ")
            ' Searching by the two-character key lists that type alone.
            Sesion.Escribir(Caja(rejilla, "tbBuscar"), "ZQ", ChrW(13))
            Assert.Equal({"ZQ"}, dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))

            Seleccionar(dgv, "ZQ")
            Dim traida As String = Nothing
            CuandoAbra("frmTiposDeMerma", Sub(f)
                                              traida = Caja(f, "tbDescripcion").Text
                                              Caja(f, "tbDescripcion").Text = "CADUCIDAD VENCIDA"
                                              Aceptar(f)
                                          End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal("CADUCIDAD", traida)
            Assert.Equal("CADUCIDAD VENCIDA", Consulta("SELECT Descripcion FROM AVI018TDM WHERE TipoDeMerma = @v", "ZQ")(0))

            Seleccionar(dgv, "ZQ")
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmTiposDeMerma", Sub(f) Aceptar(f))
            CType(Caja(rejilla, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Consulta("SELECT Descripcion FROM AVI018TDM WHERE TipoDeMerma = @v", "ZQ"))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Product families (Almacenes > Catalogos > Familias): the grid lists the families of the
    ''' department picked above it; Nuevo adds one to that department, Modificar and Borrar act on
    ''' the selected row.
    ''' </summary>
    <Fact>
    Public Sub FamiliasDeUnDepartamentoDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim departamento As String = "DEPTO " & Now.Ticks
            Consulta("INSERT INTO AVI007DEP (Descripcion, Usuario) VALUES (@v, 'CAJERO1')", departamento)
            Dim clave As Integer = CInt(Consulta("SELECT Departamento FROM AVI007DEP WHERE Descripcion = @v", departamento)(0))
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, "AlmCatFamilias")
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)
            CType(Caja(rejilla, "cbNivel1"), ComboBox).SelectedValue = clave
            Application.DoEvents()

            CuandoAbra("frmFamilias", Sub(f)
                                          Caja(f, "tbFamiliaDescripcion").Text = "LACTEOS"
                                          Caja(f, "tbObservaciones").Text = "REFRIGERADOS"
                                          Aceptar(f)
                                      End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Dim familia As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "número \[(\d+)\]").Groups(1).Value)
            Dim fila = Consulta("SELECT Departamento, Descripcion, Observaciones, Usuario FROM AVI008FAM WHERE Familia = @v", familia)
            Assert.Equal({CObj(clave), "LACTEOS", "REFRIGERADOS", Sesion.Usuario}, fila)
            Assert.Equal(1, dgv.Rows.Count)
            Assert.Equal("LACTEOS", CStr(dgv.Rows(0).Cells(1).Value))

            ' Another user wrote the record last: the change records the user at work.
            Consulta("UPDATE AVI008FAM SET Usuario = 'OTRO' WHERE Familia = @v", familia)
            Seleccionar(dgv, familia)
            Dim traida As String = Nothing
            CuandoAbra("frmFamilias", Sub(f)
                                          traida = Caja(f, "tbFamiliaDescripcion").Text
                                          Caja(f, "tbFamiliaDescripcion").Text = "LACTEOS Y QUESOS"
                                          Aceptar(f)
                                      End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal("LACTEOS", traida)
            Assert.Equal({CObj("LACTEOS Y QUESOS"), Sesion.Usuario}, Consulta("SELECT Descripcion, Usuario FROM AVI008FAM WHERE Familia = @v", familia))

            Seleccionar(dgv, familia)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmFamilias", Sub(f) Aceptar(f))
            CType(Caja(rejilla, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Consulta("SELECT Descripcion FROM AVI008FAM WHERE Familia = @v", familia))
            Assert.Equal(0, dgv.Rows.Count)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' General percentages (Productos > Porcentajes generales): lists are only modified; list 0, the
    ''' base price, is refused before the editor opens; a percentage typed for another list is saved
    ''' as a discount (negative) with its options.
    ''' </summary>
    <Fact>
    Public Sub PorcentajesGeneralesModificaUnaListaDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, "ProPGPorcentajesGenerales")
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)
            Assert.False(Caja(rejilla, "btnNuevo").Enabled)
            Assert.False(Caja(rejilla, "btnBorrar").Enabled)

            Seleccionar(dgv, 0)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Contains("La lista 0 no se puede modificar", contestador.Mensajes.Last())
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.Name = "frmPorcentajeLDPBase")

            Dim porcentaje As Integer = CInt(Now.Ticks Mod 50) + 1
            Seleccionar(dgv, 2)
            CuandoAbra("frmPorcentajeLDPBase", Sub(f)
                                                   Caja(f, "tbPorcentaje").Text = porcentaje.ToString()
                                                   CType(Caja(f, "chbRequiereAutorizacion"), CheckBox).Checked = True
                                                   Aceptar(f)
                                               End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Contains("El registro se grabo correctamente.", contestador.Mensajes.Last())
            Dim fila = Consulta("SELECT Porcentaje, `Requiere autorizacion` + 0, Usuario FROM AVI014PLP WHERE Lista = @v", 2)
            Assert.Equal(CDec(-porcentaje), CDec(fila(0)))
            Assert.Equal(1L, Convert.ToInt64(fila(1)))
            Assert.Equal(Sesion.Usuario, fila(2))
            Assert.Equal(CDec(-porcentaje), CDec(dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 2).Cells(1).Value))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Ticket legends and letterheads (Almacenes > Cajas): a header with its printer type and paper
    ''' width and its lines in order, each with bold and double size; modifying sends every line
    ''' again (with a new one at the end), deleting takes the lines with it.
    ''' </summary>
    <Theory>
    <InlineData("AlmCajLeyendas", "frmLeyendas", "AVI021LEY", "Leyenda")>
    <InlineData("AlmCajMembretes", "frmMembretes", "AVI020MEM", "Membrete")>
    Public Sub TextosDelTicketConSusRenglonesDesdeElMenu(opcion As String, editor As String, tabla As String, llave As String)
        Using contestador As New ContestadorDeMensajes
            Dim descripcion As String = tabla & " " & Now.Ticks
            Dim Renglones = Function(n As Integer) String.Join("|", Enumerable.Range(1, 9).Select(Function(r) Consulta($"SELECT CONCAT(Renglon, ':', Descripcion, ':', Negritas + 0, DobleTamaño + 0) FROM {tabla}D WHERE {llave} = @v AND Renglon = {r}", n)).Where(Function(f) f IsNot Nothing).Select(Function(f) CStr(f(0))))
            Dim Linea = Sub(f As Form, texto As String, negritas As Boolean)
                            Caja(f, "tbLinea").Text = texto
                            CType(Caja(f, "chbBold"), CheckBox).Checked = negritas
                            CType(Caja(f, "btnAgregarLinea"), Button).PerformClick()
                        End Sub
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, opcion)
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)

            CuandoAbra(editor, Sub(f)
                                   Caja(f, "tbDescripcion").Text = descripcion
                                   CType(Caja(f, "cmbTipoDeImpresora"), ComboBox).SelectedIndex = 1
                                   CType(Caja(f, "cmbAnchoDelPapel"), ComboBox).SelectedIndex = 2
                                   Linea(f, "MI TIENDA", True)
                                   Linea(f, "GRACIAS POR SU COMPRA", False)
                                   Aceptar(f)
                               End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Dim numero As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero: (\d+)").Groups(1).Value)
            Assert.Equal({CObj(descripcion), "P", 80, Sesion.Usuario}, Consulta($"SELECT Descripcion, TipoDeImpresora, AnchoDePapel, Usuario FROM {tabla} WHERE {llave} = @v", numero))
            Assert.Equal("1:MI TIENDA:10|2:GRACIAS POR SU COMPRA:00", Renglones(numero))
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)

            Seleccionar(dgv, numero)
            Dim traidas As Integer = -1
            CuandoAbra(editor, Sub(f)
                                   traidas = CType(Caja(f, "dgvDescripciones"), DataGridView).Rows.Count
                                   Linea(f, "VUELVA PRONTO", False)
                                   Aceptar(f)
                               End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal(2, traidas)
            Assert.Contains("se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal("1:MI TIENDA:10|2:GRACIAS POR SU COMPRA:00|3:VUELVA PRONTO:00", Renglones(numero))

            Seleccionar(dgv, numero)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra(editor, Sub(f) Aceptar(f))
            CType(Caja(rejilla, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Consulta($"SELECT Descripcion FROM {tabla} WHERE {llave} = @v", numero))
            Assert.Equal("", Renglones(numero))
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' Cash registers and quoting stations (Almacenes > Cajas): Nuevo on the warehouse's grid opens
    ''' the editor with the letterheads and legends on record to choose from.
    ''' </summary>
    <Theory>
    <InlineData("AlmCajCajas", "frmCajas")>
    <InlineData("AlmCajCotizadores", "frmCotizadores")>
    Public Sub NuevoAbreElEditorConMembretesYLeyendas(opcion As String, editor As String)
        Using contestador As New ContestadorDeMensajes
            If Consulta("SELECT Membrete FROM AVI020MEM") Is Nothing Then Consulta("INSERT INTO AVI020MEM (Descripcion) VALUES ('TICKET')")
            If Consulta("SELECT Leyenda FROM AVI021LEY") Is Nothing Then Consulta("INSERT INTO AVI021LEY (Descripcion) VALUES ('GRACIAS')")
            Dim membretes = CInt(Consulta("SELECT COUNT(*) FROM AVI020MEM")(0))
            Dim leyendas = CInt(Consulta("SELECT COUNT(*) FROM AVI021LEY")(0))
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, opcion)
            Dim vistos As Integer() = Nothing
            CuandoAbra(editor, Sub(f)
                                   vistos = {CType(Caja(f, "cboMembreteT"), ComboBox).Items.Count, CType(Caja(f, "cboLeyendaT"), ComboBox).Items.Count}
                                   f.Close()
                               End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Assert.Equal({membretes, leyendas}, vistos)
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
