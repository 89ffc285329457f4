' Drives the structure list and its capture editor from the main menu, and checks each step
' against the AVI015CNF table and the dgvHistorial grid. The first test is refused twice, then
' adds a two-level structure, modifies it and deletes it. It picks the structure's row by invoking
' the grid's protected OnCellClick through reflection. The second and third tests insert their
' structures with SQL: one is opened with Consultar, and the other has its level codes joined by
' the code generator. In the first two tests the editor's steps are queued with CuandoAbra before
' the button that opens it is clicked.
Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Herramientas > Código > Configurar generador (083): a code structure of two levels is added
''' through ucCapturarEstructura, modified and deleted from the structure list, on the MariaDB of
''' BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba083Estructuras

    ''' <summary>
    ''' Pumps the message loop after the click, so the editor's handling, and any message it shows,
    ''' finishes before the test's next step.
    ''' </summary>
    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fills level n with a numeric type, its character count, its description and the n-th table.
    ''' For example, Nivel(f, 2, 3, "FAMILIA") selects index 1, which the saved row shows as
    ''' AVI015CNFN2.
    ''' </summary>
    Private Sub Nivel(f As Form, n As Integer, caracteres As Integer, descripcion As String)
        CType(Caja(f, "rbtnNumericoN" & n), RadioButton).Checked = True
        CType(Caja(f, "nudCdeCN" & n), NumericUpDown).Value = caracteres
        Caja(f, "tbDescripcionN" & n).Text = descripcion
        CType(Caja(f, "cmbTablaAUtilizarN" & n), ComboBox).SelectedIndex = n - 1
    End Sub

    <Fact>
    Public Sub EstructuraDeDosNivelesDesdeElMenu()
        ' Mensajes keeps the messages in the order they were shown, so indexes 0 and 1 below are
        ' the two refusals and Last() is the save's confirmation.
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "HerCGCConfiguraGenerador")
            Dim dgv = CType(Caja(lista, "dgvHistorial"), DataGridView)
            ' IFNULL gives 0 on an empty table, so the id > antes check still works the first
            ' time.
            Dim antes = CInt(Consulta("SELECT IFNULL(MAX(Id), 0) FROM AVI015CNF")(0))

            ' Without a last level the structure is refused, and with level 3 as the last while it
            ' is empty too; with level 2 as the last it is saved.
            CuandoAbra("frmCapturarEstructura", Sub(f)
                                                    Sesion.Escribir(Caja(f, "tbUso"), "Ferreteria")
                                                    Nivel(f, 1, 2, "DEPARTAMENTO")
                                                    Nivel(f, 2, 3, "FAMILIA")
                                                    ' Each refused Aceptar adds one message and leaves
                                                    ' the editor open, which lets the same handler go on
                                                    ' correcting and retrying.
                                                    Aceptar(f)
                                                    CType(Caja(f, "chbUltimoNivelN3"), CheckBox).Checked = True
                                                    Aceptar(f)
                                                    CType(Caja(f, "chbUltimoNivelN3"), CheckBox).Checked = False
                                                    CType(Caja(f, "chbUltimoNivelN2"), CheckBox).Checked = True
                                                    Aceptar(f)
                                                End Sub)
            ' The handler must be registered before this click; the assertions right after it read
            ' what the handler produced.
            CType(Caja(lista, "btnAgregar"), Button).PerformClick()
            Assert.Contains("debe tener checado la casilla [Ultimo nivel]", contestador.Mensajes(0))
            Assert.Contains("Debe especificar la cantidad de caracteres a utilizar en este nivel.", contestador.Mensajes(1))
            Assert.Contains("Configuracion actualizada.", contestador.Mensajes.Last())
            ' Comparing this to antes shows that a new row was written, not an older one read
            ' back.
            Dim id = CInt(Consulta("SELECT MAX(Id) FROM AVI015CNF")(0))
            Assert.True(id > antes)
            ' Fila re-runs the query on every call, so the same text checks the saved, modified
            ' and deleted states. UltimoNivelN2 + 0 turns the flag into the number 1 that the
            ' expected text shows.
            Dim Fila = Function() Consulta("SELECT CONCAT_WS('|', Uso, TipoDeCaracteresN1, CantidadDeCaracteresN1, DescripcionN1, UsarTablaN1, UltimoNivelN2 + 0, TipoDeCaracteresN2, CantidadDeCaracteresN2, DescripcionN2, UsarTablaN2, CantidadDeCaracteresN3) FROM AVI015CNF WHERE Id = @v", id)
            Assert.Equal("Ferreteria|N|2|DEPARTAMENTO|AVI015CNFN1|1|N|3|FAMILIA|AVI015CNFN2|0", Fila()(0))

            ' The list reloads once the editor closes; Modificar on the structure's row brings it.
            Dim renglon = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = id).Index
            ' The row is found by its Id in column 0, not by position, because other structures
            ' share the table. Column 1 holds Uso.
            Assert.Equal("Ferreteria", dgv(1, renglon).Value)
            ' Invoking the protected OnCellClick raises CellClick on column 1 of that row, as a
            ' user's click would, so Modificar and Eliminar act on this structure.
            Dim Clic = Sub() CType(dgv.GetType().GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance), Reflection.MethodInfo).Invoke(dgv, {New DataGridViewCellEventArgs(1, renglon)})
            Clic()
            Dim traida As String = Nothing
            CuandoAbra("frmCapturarEstructura", Sub(f)
                                                    ' Read before anything is changed, to prove the
                                                    ' editor loaded the saved Uso and level 2
                                                    ' description.
                                                    traida = Caja(f, "tbUso").Text & "|" & Caja(f, "tbDescripcionN2").Text
                                                    Caja(f, "tbDescripcionN2").Text = "LINEA"
                                                    ' The editor brings the levels back, not their tables: they are picked again.
                                                    CType(Caja(f, "cmbTablaAUtilizarN1"), ComboBox).SelectedIndex = 0
                                                    CType(Caja(f, "cmbTablaAUtilizarN2"), ComboBox).SelectedIndex = 1
                                                    Aceptar(f)
                                                End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("Ferreteria|FAMILIA", traida)
            ' Only DescripcionN2 changes, from FAMILIA to LINEA; the reselected tables give back
            ' the same table names.
            Assert.Equal("Ferreteria|N|2|DEPARTAMENTO|AVI015CNFN1|1|N|3|LINEA|AVI015CNFN2|0", Fila()(0))
            ' MAX(Id) is unchanged, so Modificar updated the row in place instead of inserting a
            ' new one.
            Assert.Equal(id, CInt(Consulta("SELECT MAX(Id) FROM AVI015CNF")(0)))

            ' The row is clicked again because the list was reloaded after the edit.
            Clic()
            ' Eliminar also opens the editor, and its Aceptar carries out the deletion.
            CuandoAbra("frmCapturarEstructura", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnEliminar"), Button).PerformClick()
            Assert.Contains("Configuracion actualizada.", contestador.Mensajes.Last())
            Assert.Null(Fila())
            ' The reloaded grid no longer holds the deleted Id.
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = id)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A structure whose level 1 is alphanumeric, stored as "X" as the editor saves it, opens from
    ''' the list's Consultar with that level's type shown.
    ''' </summary>
    <Fact>
    Public Sub NivelAlfanumericoAlConsultar()
        Consulta("INSERT INTO AVI015CNF (Descripcion, Uso, TipoDeCaracteresN1, CantidadDeCaracteresN1, DescripcionN1, UltimoNivelN2, TipoDeCaracteresN2, CantidadDeCaracteresN2, DescripcionN2) " &
                 "VALUES ('ALFA', 'Refacciones', 'X', 2, 'SERIE', 1, 'N', 3, 'FOLIO')")
        Dim id = CInt(Consulta("SELECT MAX(Id) FROM AVI015CNF")(0))
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "HerCGCConfiguraGenerador")
            Dim dgv = CType(Caja(lista, "dgvHistorial"), DataGridView)
            Dim renglon = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = id).Index
            Prueba044CancelarFacturas.ClicEnCelda(dgv, 1, renglon)
            Dim alfanumerico As Boolean
            CuandoAbra("frmCapturarEstructura", Sub(f)
                                                    ' The value is read inside the handler because the
                                                    ' form is closed right after, without Aceptar.
                                                    alfanumerico = CType(Caja(f, "rbtnAlfanumericoN1"), RadioButton).Checked
                                                    f.Close()
                                                End Sub)
            CType(Caja(lista, "btnConsultar"), Button).PerformClick()
            Assert.True(alfanumerico)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Herramientas > Generador de códigos (083's ucGeneradorDeCodigos in 004's host): the code is
    ''' joined from a structure's levels, each a code captured for it; a level of the wrong length
    ''' is refused with a message and gives no code.
    ''' </summary>
    <Fact>
    Public Sub CodigoGeneradoDeLosNivelesDeUnaEstructura()
        ' Sql passes a single value; in the inserts below, @v0 is the structure's Id.
        Dim Sql = Function(texto As String, valor As Object) Prueba096Clientes.Consulta(texto, valor)
        ' Level 1 is numeric with 2 characters, and level 2 is of type 'A' with 3 characters and
        ' marked as the last level.
        Sql("INSERT INTO AVI015CNF (Descripcion, Uso, TipoDeCaracteresN1, CantidadDeCaracteresN1, DescripcionN1, UsarTablaN1, UltimoNivelN2, TipoDeCaracteresN2, CantidadDeCaracteresN2, DescripcionN2, UsarTablaN2) " &
            "VALUES ('GENERADOR', 'P', 'N', 2, 'DEPARTAMENTO', 'AVI015CNFN1', 1, 'A', 3, 'FAMILIA', 'AVI015CNFN2')", Nothing)
        Dim id = CInt(Sql("SELECT MAX(Id) FROM AVI015CNF", Nothing)(0))
        ' Two level-1 codes and one level-2 code, keyed by IdEstructura; these are what cmbNivel1
        ' and cmbNivel2 list.
        Sql("INSERT INTO AVI015CNFN1 (IdEstructura, Codigo, Descripcion) VALUES (@v0, '01', 'FERRETERIA'), (@v0, '02', 'PLOMERIA')", id)
        Sql("INSERT INTO AVI015CNFN2 (IdEstructura, Codigo, Descripcion) VALUES (@v0, 'TUB', 'TUBERIA')", id)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = MenuPrincipal()
            ' The menu item is read through reflection as a property, public or not, and then
            ' clicked.
            Dim item = CType(mdi.GetType().GetProperty("HerrGeneradorDeCodigos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
            item.PerformClick()
            Application.DoEvents()
            ' Cast to its class so that UcGeneradorDeCodigos1 can be read at the end.
            Dim f = CType(Application.OpenForms.Cast(Of Form).First(Function(x) x.Name = "frmGeneradorDeCodigos"), garveVex.frmGeneradorDeCodigos)
            ' Choosing the structure loads its levels: cmbNivel1 lists 01 and 02, and cmbNivel3
            ' stays hidden because level 2 is the last.
            CType(Caja(f, "cmbEstructura"), ComboBox).SelectedValue = id
            Dim n1 = CType(Caja(f, "cmbNivel1"), ComboBox)
            Dim n2 = CType(Caja(f, "cmbNivel2"), ComboBox)
            Assert.Equal({"01", "02"}, n1.Items.Cast(Of String).ToArray())
            Assert.False(Caja(f, "cmbNivel3").Visible)
            n1.SelectedItem = "02"
            ' "TU" has 2 characters where level 2 needs 3, so Generar is refused and tbCodigo
            ' stays empty.
            n2.Text = "TU"
            CType(Caja(f, "btnGenerar"), Button).PerformClick()
            Assert.Contains("debe tener 3 caracteres", contestador.Mensajes.Single())
            Assert.Equal("", Caja(f, "tbCodigo").Text)
            n2.SelectedItem = "TUB"
            CType(Caja(f, "btnAceptar"), Button).PerformClick()
            Application.DoEvents()
            ' The code is joined in level order, "02" then "TUB", giving "02TUB"; the control
            ' still holds it after Aceptar hides the form.
            Assert.Equal("02TUB", f.UcGeneradorDeCodigos1.Codigo)
            Assert.False(f.Visible)
            mdi.Dispose()
        End Using
    End Sub

End Class
