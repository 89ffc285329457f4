Imports Xunit
Imports MySqlConnector

''' <summary>
''' Terceros > Clientes (096's catalogue and customer editor, 049's groups or companies) on the
''' MariaDB of BaseDeDatos/iniciar.sh, driven from the main window's menu as the user does.
''' </summary>
Public Class Prueba096Clientes
    ''' <summary>
    ''' Read once per class; an unset or empty variable falls back to the test database name.
    ''' </summary>
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    ''' <summary>Runs a statement on the store database and returns its first row, or Nothing.</summary>
    Friend Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        ' Must be host:port, because the text is split at its colon to build the server and port
        ' of the connection string.
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        Using cn As New MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i As Integer = 0 To valores.Length - 1
                    ' Values are named by position, so the first is @v0 and the second @v1; a
                    ' query may use the same name twice, as the envios query does with @v0.
                    cmd.Parameters.AddWithValue("@v" & i, valores(i))
                Next
                Using lector = cmd.ExecuteReader()
                    ' Statements that return no rows, such as INSERT, UPDATE and DELETE, and
                    ' selects that match nothing all end here with Nothing.
                    If Not lector.Read() Then Return Nothing
                    Dim fila(lector.FieldCount - 1) As Object
                    ' GetValues fills every column of the first row in select order, with
                    ' DBNull.Value for NULL columns; any further rows are never read.
                    lector.GetValues(fila)
                    Return fila
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The main window after the start-up, with price lists 1 and 2 offered as price options (the
    ''' lists the customer editor shows).
    ''' </summary>
    Friend Shared Function MenuPrincipal() As ALVIVIO.mdiMenuPrincipal
        ' Runs before the main window is built, so the customer editor finds lists 1 and 2 among
        ' its price options when it loads.
        Consulta("UPDATE AVI014PLP SET `Mostrar como opcion de precio` = 1 WHERE Lista IN (1, 2)")
        Return Prueba046Catalogos.MenuPrincipal()
    End Function

    ''' <summary>Ticks the price list numbered lista in the editor's list, as the user does.</summary>
    Private Shared Sub MarcarLista(f As Control, lista As Integer)
        Dim listas = CType(Caja(f, "clbListasDePrecios"), CheckedListBox)
        ' Items are the DataRowViews bound to the list, matched on their Lista column. A number
        ' that is not offered gives index -1, and SetItemChecked then throws.
        listas.SetItemChecked(listas.Items.Cast(Of DataRowView).ToList().FindIndex(Function(r) CInt(r("Lista")) = lista), True)
    End Sub

    ''' <summary>
    ''' Delegates to 046's lookup of a control by name, so both classes find controls the same way.
    ''' </summary>
    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' Pumping messages after the click lets the editor's validation and save run, and their
    ''' messages be answered, before the test goes on.
    ''' </summary>
    Private Shared Sub Aceptar(f As Control)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Sub Seleccionar(rejilla As DataGridView, llave As Integer)
        ' First throws when the grid has no row with that key in its first cell.
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = llave)
        rejilla.CurrentCell = fila.Cells(0)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Catálogo: Nuevo opens the editor; a customer without a name is refused, then it is saved
    ''' with its RFC as typed (the editor puts in its dashes on leaving the box) and its regime, its
    ''' credit limit, price list and send boxes (the invoice's PDF yes, its XML no); Modificar brings
    ''' it back with its RFC and send boxes, adds a bank account, ticks two addenda and saves a new
    ''' limit (the RFC passes the editor's check); Borrar, confirmed, deletes it.
    ''' </summary>
    <Fact>
    Public Sub ClienteConLimiteYListaDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            ' Ticks make the name unique, so the grid check can match it to this run's row alone.
            Dim nombre As String = "CLIENTE " & Now.Ticks
            ' Thirteen characters: GOMA, six digits from the clock, then AB1, for example
            ' GOMA123456AB1.
            Dim rfc As String = "GOMA" & Format(Now.Ticks Mod 1000000, "000000") & "AB1"
            ' INSERT IGNORE skips addenda 9001 and 9002 when an earlier run has already written
            ' them, so the statement does not fail on repeated keys.
            Consulta("INSERT IGNORE INTO Addendas.Addendas VALUES (9001, 'ADDENDA PRUEBA 1'), (9002, 'ADDENDA PRUEBA 2')")
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Prueba046Catalogos.Abrir(mdi, "TerCliCatalogo")
            ' Checks that the menu item opened the customer catalogue and not some other form.
            Assert.Equal("frmClientes", rejilla.Name)
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)

            Prueba046Catalogos.CuandoAbra("frmCliente", Sub(f)
                                                            ' Empty name, so this first Aceptar gives the
                                                            ' refusal that must be the first message the
                                                            ' contestador recorded.
                                                            Aceptar(f)
                                                            Caja(f, "tbNombre").Text = nombre
                                                            ' Typed through Sesion and then left with Salir, so
                                                            ' the box's own leave handling formats the RFC the
                                                            ' way it does for a user.
                                                            Sesion.Escribir(Caja(f, "tbRFC"), rfc)
                                                            Sesion.Salir(Caja(f, "tbRFC"))
                                                            Caja(f, "tbRegimenFiscal").Text = "612"
                                                            Caja(f, "tbLimiteDeCredito").Text = "15000"
                                                            ' Baja California has no municipalities in the seeded catalogue.
                                                            CType(Caja(f, "cmbEstado"), ComboBox).SelectedValue = "BCN"
                                                            CType(Caja(f, "cmbEstado"), ComboBox).SelectedValue = "JAL"
                                                            ' 039 is looked up among the municipalities of the
                                                            ' state just chosen, so it can only be set after
                                                            ' JAL.
                                                            CType(Caja(f, "cmbMunicipio"), ComboBox).SelectedValue = "039"
                                                            MarcarLista(f, 2)
                                                            ' Only the XML box is changed; the PDF box keeps the
                                                            ' editor's setting, which the stored pair 10 below
                                                            ' shows to be checked.
                                                            CType(Caja(f, "chbEnviarXML"), CheckBox).Checked = False
                                                            Aceptar(f)
                                                        End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Assert.Contains("Debe especificar un nombre para el cliente", contestador.Mensajes(0))
            ' The save message ends with "numero N", and N is the new customer's key.
            Dim numero As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            Dim fila = Consulta("SELECT Nombre, RFC, `Limite de credito`, `Lista de precios asignada`, Usuario, Pais, Estado, Municipio FROM AVI023CLI WHERE Cliente = @v0", numero)
            ' The RFC comes back with dashes: GOMA123456AB1 gets one at 10, giving GOMA123456-AB1,
            ' then one at 4, giving GOMA-123456-AB1. Inserting at 10 first keeps position 4
            ' unshifted. Usuario, Pais and the state are filled in by the editor.
            Assert.Equal(New Object() {nombre, rfc.Insert(10, "-").Insert(4, "-"), 15000D, 2, Sesion.Usuario, "MEX", "JAL", "039"}, fila)
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero AndAlso CStr(r.Cells(1).Value) = nombre)
            ' Adding 0 turns each send flag into a number, and CONCAT joins them, so PDF yes and
            ' XML no give 10. The subquery lists the ticked addenda in order as text, or gives
            ' NULL when there are none.
            Dim envios As String = "SELECT CONCAT(`Enviar factura por correo` + 0, `Enviar XML por correo` + 0), (SELECT CAST(GROUP_CONCAT(Addenda ORDER BY Addenda) AS CHAR) FROM AVI023CLIA WHERE Cliente = @v0) FROM AVI023CLI WHERE Cliente = @v0"
            ' Right after the first save no addenda are stored, so the second column is DBNull.
            Assert.Equal(New Object() {"10", DBNull.Value}, Consulta(envios, numero))

            Seleccionar(dgv, numero)
            Dim traido As String = Nothing, cuenta As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmCliente", Sub(f)
                                                            ' Read before anything is changed, so it records
                                                            ' what Modificar loaded: the limit shows formatted
                                                            ' as 15,000.00.
                                                            traido = Caja(f, "tbNombre").Text & "|" & Caja(f, "tbRFC").Text & "|" & Caja(f, "tbLimiteDeCredito").Text & "|" & Caja(f, "tbListaAsignada").Text &
                                                                "|" & CType(Caja(f, "chbEnviarPDF"), CheckBox).Checked & "|" & CType(Caja(f, "chbEnviarXML"), CheckBox).Checked
                                                            ' A bank account added from the editor shows in its grid.
                                                            Prueba046Catalogos.CuandoAbra("frmAgregarCuentasFinancieras", Sub(c)
                                                                                                                             Caja(c, "tbBanco").Text = "002"
                                                                                                                             Caja(c, "tbCuenta").Text = "012180001234567897"
                                                                                                                             Aceptar(c)
                                                                                                                         End Sub)
                                                            CType(Caja(f, "btnAgregarCuentas"), Button).PerformClick()
                                                            Dim cuentas = CType(Caja(f, "dgvCuentasBancarias"), DataGridView)
                                                            ' Row count, then the bank and account cells of the
                                                            ' first row, joined so a single assertion checks all
                                                            ' three.
                                                            cuenta = cuentas.Rows.Count & "|" & CStr(cuentas.Item(1, 0).Value) & "|" & CStr(cuentas.Item(4, 0).Value)
                                                            Dim addendas = CType(Caja(f, "clbAddendas"), CheckedListBox)
                                                            For Each a In {9001, 9002}
                                                                ' Addenda are found by their Addenda column, the
                                                                ' same way MarcarLista finds price lists.
                                                                addendas.SetItemChecked(addendas.Items.Cast(Of DataRowView).ToList().FindIndex(Function(r) CInt(r("Addenda")) = a), True)
                                                            Next
                                                            Caja(f, "tbLimiteDeCredito").Text = "20000"
                                                            Aceptar(f)
                                                        End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal(nombre & "|" & rfc.Insert(10, "-").Insert(4, "-") & "|15,000.00|2|True|False", traido)
            ' No format message means the dashed RFC loaded into the box passed the editor's check
            ' when it was saved again.
            Assert.DoesNotContain(contestador.Mensajes, Function(m) m.Contains("FORMATO INCORRECTO"))
            Assert.Equal("1|002|012180001234567897", cuenta)
            ' CDec makes the check independent of the numeric type the driver returns.
            Assert.Equal(20000D, CDec(Consulta("SELECT `Limite de credito` FROM AVI023CLI WHERE Cliente = @v0", numero)(0)))
            ' The flags are unchanged at 10, and both addenda ticked in the editor are now stored,
            ' in key order.
            Assert.Equal(New Object() {"10", "9001,9002"}, Consulta(envios, numero))

            Seleccionar(dgv, numero)
            ' Answers Yes to the confirmation that Borrar asks for, so the deletion goes ahead.
            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra("frmCliente", Sub(f) Aceptar(f))
            CType(Caja(rejilla, "btnBorrar"), Button).PerformClick()
            Assert.Null(Consulta("SELECT Nombre FROM AVI023CLI WHERE Cliente = @v0", numero))
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Grupos o empresas: Agregar opens the group editor, the group is saved with its credit limit
    ''' and price list; Buscar by its number lists it, and its IdEmpresa button lists the customers
    ''' that belong to it, each of which its Consultar button shows; Consultar shows the group
    ''' read-only; Modificar saves a new limit and,
    ''' a list checked and then cleared with the clear-list button, no price list;
    ''' Eliminar, confirmed, deletes it.
    ''' </summary>
    <Fact>
    Public Sub GrupoConSusClientesDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim nombre As String = "GRUPO " & Now.Ticks
            Dim mdi = MenuPrincipal()
            Dim pantalla As Form = Prueba046Catalogos.Abrir(mdi, "TerCliGruposOEmpresas")
            Assert.Equal("frmGruposOEmpresas", pantalla.Name)
            Dim grupos = CType(Caja(pantalla, "dgvGruposOEmpresas"), DataGridView)

            Prueba046Catalogos.CuandoAbra("frmGrupoOEmpresa", Sub(f)
                                                                  Aceptar(f)
                                                                  Caja(f, "tbNombre").Text = nombre
                                                                  Caja(f, "tbLimiteDeCredito").Text = "50000"
                                                                  MarcarLista(f, 1)
                                                                  Aceptar(f)
                                                              End Sub)
            CType(Caja(pantalla, "btnAgregar"), Button).PerformClick()
            ' The group editor refuses an empty name with the same text as the customer editor.
            Assert.Contains("Debe especificar un nombre para el cliente", contestador.Mensajes(0))
            Dim grupo As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            ' The group is read from AVI023CLI by its number, like any customer.
            Assert.Equal(New Object() {nombre, 50000D, 1}, Consulta("SELECT Nombre, `Limite de credito`, `Lista de precios asignada` FROM AVI023CLI WHERE Cliente = @v0", grupo))

            ' A customer of the group (the customers table keeps its group in Empresa).
            Dim socio As Integer = CInt(Consulta("SELECT COALESCE(MAX(Cliente), 0) + 1 FROM AVI023CLI")(0))
            ' Empresa holds the group's number, which is what ties this customer to the group. It
            ' is inserted directly, not through the editor.
            Consulta("INSERT INTO AVI023CLI (Cliente, Nombre, RFC, `Limite de credito`, `Lista de precios asignada`, Empresa, Pais, Estado, Municipio, Usuario, `Fecha de actualizacion`) VALUES (@v0, @v1, 'SOCI010101AB1', 1000, 1, @v2, 'MEX', 'JAL', '039', 'CAJERO1', NOW())", socio, "SOCIO " & nombre, grupo)
            Caja(pantalla, "tbGrupoOEmpresa").Text = CStr(grupo)
            CType(Caja(pantalla, "btnBuscar"), Button).PerformClick()
            ' Searching by the group's number must leave exactly that group in the grid.
            Assert.Equal(1, grupos.Rows.Count)
            Assert.Equal(nombre, grupos.Item(2, 0).Value)
            Dim columna = grupos.Columns("dgvIdEmpresa").Index
            ' OnCellClick is protected, so reflection raises the grid's cell click on the
            ' IdEmpresa column of row 0 as a mouse click would; that is what fills dgvClientes
            ' with the group's customers.
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grupos, {New DataGridViewCellEventArgs(columna, 0)})
            Dim clientes = CType(Caja(pantalla, "dgvClientes"), DataGridView)
            Assert.Equal(New Object() {socio, "SOCIO " & nombre}, {CInt(clientes.Item(0, 0).Value), clientes.Item(2, 0).Value})
            ' Its Consultar button shows that customer in the customer editor.
            Dim consultado As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmCliente", Sub(f)
                                                            consultado = Caja(f, "tbNombre").Text
                                                            f.Close()
                                                        End Sub)
            ' The same reflected click, on the Consultar column of the first customer, opens that
            ' customer in frmCliente.
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(clientes, {New DataGridViewCellEventArgs(clientes.Columns("dgvConsultar").Index, 0)})
            Assert.Equal("SOCIO " & nombre, consultado)

            ' Consultar shows the group locked, with no Aceptar.
            Dim visto As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmGrupoOEmpresa", Sub(f)
                                                                  ' Name, whether the name box accepts input, and
                                                                  ' whether Aceptar is visible, joined so one
                                                                  ' assertion covers the locked view.
                                                                  visto = $"{Caja(f, "tbNombre").Text} {Caja(f, "tbNombre").Enabled} {Caja(f, "btnAceptar").Visible}"
                                                                  f.Close()
                                                              End Sub)
            CType(Caja(pantalla, "btnConsultar"), Button).PerformClick()
            Assert.Equal($"{nombre} False False", visto)

            Dim traido As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmGrupoOEmpresa", Sub(f)
                                                                  traido = Caja(f, "tbNombre").Text
                                                                  Caja(f, "tbLimiteDeCredito").Text = "60000"
                                                                  MarcarLista(f, 2)
                                                                  ' List 2 is ticked first, then cleared with this
                                                                  ' button, so the save must store NULL as the price
                                                                  ' list and not 2.
                                                                  CType(Caja(f, "btnBorraListaAsignada"), Button).PerformClick()
                                                                  Aceptar(f)
                                                              End Sub)
            CType(Caja(pantalla, "btnModificar"), Button).PerformClick()
            Assert.Equal(nombre, traido)
            Assert.Equal(New Object() {60000D, DBNull.Value}, Consulta("SELECT `Limite de credito`, `Lista de precios asignada` FROM AVI023CLI WHERE Cliente = @v0", grupo))

            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra("frmGrupoOEmpresa", Sub(f) Aceptar(f))
            CType(Caja(pantalla, "btnEliminar"), Button).PerformClick()
            Assert.Null(Consulta("SELECT Nombre FROM AVI023CLI WHERE Cliente = @v0", grupo))
            ' The member was inserted by the test, so the test also deletes it; the group was
            ' already removed through Eliminar.
            Consulta("DELETE FROM AVI023CLI WHERE Cliente = @v0", socio)
            mdi.Dispose()
        End Using
    End Sub
End Class
