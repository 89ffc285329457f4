' Drives the employee catalogue against the database. Each test seeds its rows directly through
' PruebaPersonal.Consulta (schedules, positions, groups, authorizations, employees) and logs in
' with Sesion.Iniciar. It then opens the list from its menu item and fills frmEmpleado in a
' handler given to Prueba046Catalogos.CuandoAbra before the button that opens it is clicked.
' Results are read back from the tables and from the messages ContestadorDeMensajes collected, in
' the order they were shown. Names carry a mark taken from the clock so that each run matches only
' its own rows, and users or extra employees that would disturb later runs are deleted at the end.
Imports Xunit

''' <summary>
''' Personal > Catálogos > Empleados (063) on the MariaDB of BaseDeDatos/iniciar.sh, from
''' the menu item of the main window behind the licence gate, with the general data set of the
''' customer tests (countries, states, municipalities) and the warehouses.
''' </summary>
Public Class PruebaEmpleados

    ''' <summary>
    ''' Shared by the three tests to reach a control of a form by its name through the catalogue
    ''' tests' lookup; each caller casts the result to the control type it needs.
    ''' </summary>
    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' Nuevo from the list: the employee is saved with its address, warehouse and position, and
    ''' takes the position's employee type, commission and schedule. With more employees than a
    ''' page holds, page 2 typed in the page box with Enter shows the second page.
    ''' </summary>
    <Fact>
    Public Sub EmpleadoDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            ' Ticks modulo 100000000 keeps up to eight digits that change from run to run, so the
            ' employee, schedule and position names below are new each time and a query by name
            ' returns this run's row.
            Dim marca As String = CStr(Now.Ticks Mod 100000000)
            ' An employee already on file, with paternal surname 'LISTA', which the list opened
            ' later must show under its full name.
            PruebaPersonal.Consulta("INSERT INTO AVI085EMP (Nombre, ApellidoPaterno, Activo) VALUES (@v0, 'LISTA', 1)", "EMPLEADO " & marca)
            PruebaPersonal.Consulta("INSERT INTO AVI082HOR (Descripcion) VALUES (@v0)", "HORARIO " & marca)
            ' The position finds its schedule by description rather than by a remembered id;
            ' employee type 3 and commission 2.5 are what the new employee must inherit from it.
            PruebaPersonal.Consulta("INSERT INTO AVI084PLA (Almacen, Descripcion, Grupo, TipoEmpleado, PorcentajeComision, Horario) SELECT 1, @v0, 1, 3, 2.5, IdHorarioE FROM AVI082HOR WHERE Descripcion = @v1", "PUESTO " & marca, "HORARIO " & marca)
            ' plaza holds the position number and its schedule id, in that order; both are
            ' compared with what the saved employee receives.
            Dim plaza = PruebaPersonal.Consulta("SELECT Plaza, Horario FROM AVI084PLA WHERE Descripcion = @v0", "PUESTO " & marca)
            Dim mdi = Sesion.Iniciar()
            ' Pressed before the list is opened so that the catalogues the screens read include
            ' the rows just inserted.
            Prueba046MenuPropio.Clic(mdi, "HerrActualizarXMLs")
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatEmpleados")
            Dim dgv = CType(Caja(lista, "dgvEmpleados"), DataGridView)
            ' The second cell holds the name followed by the paternal surname, hence the
            ' concatenation with ' LISTA'.
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "EMPLEADO " & marca & " LISTA")

            ' Registered before btnNuevo is clicked: frmEmpleado opens during that click, and the
            ' query after it already expects the saved row.
            Prueba046Catalogos.CuandoAbra("frmEmpleado", Sub(f)
                                                             Caja(f, "tbNombre").Text = "NUEVO " & marca
                                                             Caja(f, "tbApPaterno").Text = "PEREZ"
                                                             Caja(f, "tbCalle").Text = "JUAREZ"
                                                             ' State first, then municipality: the municipality
                                                             ' code 039 is chosen within the state JAL.
                                                             CType(Caja(f, "cmbEstado"), ComboBox).SelectedValue = "JAL"
                                                             CType(Caja(f, "cmbMunicipio"), ComboBox).SelectedValue = "039"
                                                             ' Clearing the selection first makes the assignment
                                                             ' of warehouse 1 a change of selection even when
                                                             ' warehouse 1 was already shown, so the combo's
                                                             ' change handlers run.
                                                             CType(Caja(f, "cmbAlmacen"), ComboBox).SelectedIndex = -1
                                                             CType(Caja(f, "cmbAlmacen"), ComboBox).SelectedValue = 1
                                                             CType(Caja(f, "cmbPlaza"), ComboBox).SelectedValue = plaza(0)
                                                             CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                                             ' Closes the form only if accepting left it open, so
                                                             ' the click on btnNuevo returns in either case.
                                                             If f.Visible Then f.Close()
                                                         End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            ' The new employee is found by the name typed; the first column, its number, is used
            ' for the confirmation message.
            Dim fila = PruebaPersonal.Consulta("SELECT Empleado, NombreCompleto, Calle, Pais, Estado, Municipio, Almacen, Activo, Plaza, TipoEmpleado, PorcentajeComision, Horario FROM AVI085EMP WHERE Nombre = @v0", "NUEVO " & marca)
            ' The number is skipped, and decimals are written with '0.##' in the invariant culture
            ' so a commission stored as 2.50 compares as '2.5'. Country 'MEX', the active flag,
            ' employee type, commission and schedule were never typed: they must come from
            ' defaults and from the position.
            Assert.Equal({"NUEVO " & marca & " PEREZ", "JUAREZ", "MEX", "JAL", "039", "1", "True", CStr(plaza(0)), "3", "2.5", CStr(plaza(1))}, fila.Skip(1).Select(Function(c) If(TypeOf c Is Decimal, CDec(c).ToString("0.##", Globalization.CultureInfo.InvariantCulture), CStr(c))))
            ' The confirmation is the last message and must name the number the row was given.
            Assert.Contains("El registro se grabo con el numero " & CStr(fila(0)), contestador.Mensajes.Last())

            ' Fifty-one more employees, PAGINA 01 to PAGINA 51, from MariaDB's seq_1_to_51
            ' sequence table; they share the mark as paternal surname, so the delete in Finally
            ' removes exactly them.
            PruebaPersonal.Consulta("INSERT INTO AVI085EMP (Nombre, ApellidoPaterno, Activo) SELECT CONCAT('PAGINA ', LPAD(seq, 2, '0')), @v0, 1 FROM seq_1_to_51", marca)
            Try
                ' Searching again reloads the list with the added rows, so that a second page
                ' exists before the page box is used.
                CType(Caja(lista, "btnBuscar"), Button).PerformClick()
                Sesion.Escribir(Caja(lista, "tbPagina"), "2", ChrW(Keys.Enter))
                ' The page box still reading 2 after Enter shows the page number was accepted
                ' rather than reset.
                Assert.Equal("2", Caja(lista, "tbPagina").Text)
            Finally
                ' Runs even when an assertion fails, so later runs do not start with the fifty-one
                ' extra employees.
                PruebaPersonal.Consulta("DELETE FROM AVI085EMP WHERE ApellidoPaterno = @v0", marca)
            End Try
            mdi.Close()
        End Using
    End Sub

    ''' <summary>
    ''' An employee added from Personal > Catálogos > Empleados with a user profile and a position
    ''' becomes a user of the position's group: the profile logs in through frmLogin (the password
    ''' typed twice at its first login) and the main window shows that group's menus only.
    ''' </summary>
    <Fact>
    Public Sub EmpleadoConPerfilEntraConLosMenusDeSuPlaza()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = CStr(Now.Ticks Mod 100000000)
            ' 'EMP' plus the mark gives a profile name that no earlier run has used.
            Dim perfil As String = "EMP" & marca
            PruebaPersonal.Consulta("INSERT INTO AVI090GRU (Descripcion) VALUES (@v0)", "VENDEDORES " & marca)
            Dim grupo = PruebaPersonal.Consulta("SELECT Grupo FROM AVI090GRU WHERE Descripcion = @v0", "VENDEDORES " & marca)(0)
            ' Authorizes the new group for the Ventas menu and its Cotizar item only, found by
            ' their menu names in the options table; every other menu stays unauthorized for it.
            PruebaPersonal.Consulta("INSERT INTO AVI092AUT (Grupo, Opcion, Autorizado) SELECT @v0, Opcion, 1 FROM AVI093OPC WHERE `Nombre en el menu` IN ('mnuVentas', 'VenCotizar')", grupo)
            PruebaPersonal.Consulta("INSERT INTO AVI082HOR (Descripcion) VALUES (@v0)", "HORARIO " & marca)
            ' The position belongs to the new group with employee type 1; an employee saved with
            ' it and a profile is expected to become a user of that group.
            PruebaPersonal.Consulta("INSERT INTO AVI084PLA (Almacen, Descripcion, Grupo, TipoEmpleado, Horario) SELECT 1, @v0, @v1, 1, IdHorarioE FROM AVI082HOR WHERE Descripcion = @v2", "VENDEDOR " & marca, grupo, "HORARIO " & marca)
            Dim plaza = PruebaPersonal.Consulta("SELECT Plaza FROM AVI084PLA WHERE Descripcion = @v0", "VENDEDOR " & marca)(0)
            Dim mdi = Sesion.Iniciar()
            ' Reads a menu item of the main form by name as a non-public instance property and
            ' casts it to ToolStripMenuItem.
            Dim Opcion = Function(m As Form, nombre As String) CType(m.GetType().GetProperty(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m), ToolStripMenuItem)
            ' A ToolStripMenuItem reports Visible as true only while it is actually displayed, so
            ' Personal and then Catálogos are dropped down before Empleados is checked.
            Opcion(mdi, "mnuPersonal").ShowDropDown()
            Opcion(mdi, "PerCatalogo").ShowDropDown()
            Assert.True(Opcion(mdi, "PerCatEmpleados").Visible)
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatEmpleados")
            Prueba046Catalogos.CuandoAbra("frmEmpleado", Sub(f)
                                                             Sesion.Escribir(Caja(f, "tbNombre"), "ANA " & marca)
                                                             Sesion.Escribir(Caja(f, "tbApPaterno"), "LOPEZ")
                                                             ' Warehouse, position and profile are on the Puesto
                                                             ' de trabajo tab, which is selected before they are
                                                             ' filled.
                                                             CType(Caja(f, "TabClientes"), TabControl).SelectedTab = CType(Caja(f, "tpPuestoDeTrabajo"), TabPage)
                                                             CType(Caja(f, "cmbAlmacen"), ComboBox).SelectedIndex = -1
                                                             CType(Caja(f, "cmbAlmacen"), ComboBox).SelectedValue = 1
                                                             CType(Caja(f, "cmbPlaza"), ComboBox).SelectedValue = plaza
                                                             Sesion.Escribir(Caja(f, "tbPerfil"), perfil)
                                                             CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                                             If f.Visible Then f.Close()
                                                         End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Contains("El registro se grabo con el numero", contestador.Mensajes.Last())
            ' The administrator's window is disposed before the second login, under the new
            ' profile.
            mdi.Dispose()

            ' The second session logs in to warehouse 1 as the profile just created; group and
            ' menus below are those this login loaded.
            mdi = Sesion.Iniciar(1, perfil)
            ' gGrupo is a shared field of the global module, hence GetValue(Nothing); it must hold
            ' the new group's number.
            Assert.Equal(grupo, Sesion.Modulo("mdlDefinicionesGlobales").GetField("gGrupo").GetValue(Nothing))
            ' mnuVentas was authorized for the group; mnuPersonal and mnuAlmacenes were not, so
            ' those two must be hidden.
            Assert.True(Opcion(mdi, "mnuVentas").Visible)
            Assert.False(Opcion(mdi, "mnuPersonal").Visible)
            Assert.False(Opcion(mdi, "mnuAlmacenes").Visible)
            ' The user row takes the employee's name and paternal surname joined by a space.
            Assert.Equal("ANA " & marca & " LOPEZ", PruebaPersonal.Consulta("SELECT Nombre FROM AVI091USU WHERE Perfil = @v0", perfil)(0))
            mdi.Dispose()
            ' Removes the users of the group so the profile does not remain; group,
            ' authorizations, position and schedule rows stay in the tables.
            PruebaPersonal.Consulta("DELETE FROM AVI091USU WHERE Grupo = @v0", grupo)
        End Using
    End Sub

    ''' <summary>
    ''' Modificar brings the employee found by its number, whose position opens from it; a blank
    ''' name is refused; two bank
    ''' accounts are added from the editor and one is deleted from its grid; the new street and the
    ''' leave (baja) with its reason are saved, and the user profile given makes the employee a user
    ''' of the position's group. Borrar, confirmed, deletes the employee with its
    ''' accounts.
    ''' </summary>
    <Fact>
    Public Sub EmpleadoCambiadoConSusCuentasYBorrado()
        Using contestador As New ContestadorDeMensajes
            ' The name is the search key and, with its space removed, the profile given to the
            ' employee later.
            Dim nombre As String = "CAMBIO " & (Now.Ticks Mod 100000000)
            PruebaPersonal.Consulta("INSERT INTO AVI082HOR (Descripcion) VALUES (@v0)", "HORARIO " & nombre)
            PruebaPersonal.Consulta("INSERT INTO AVI084PLA (Almacen, Descripcion, Grupo, TipoEmpleado, FechaCreacion, Horario) VALUES (1, @v0, 1, 1, NOW(), LAST_INSERT_ID())", "PUESTO " & nombre)
            Dim plaza As String = CStr(PruebaPersonal.Consulta("SELECT Plaza FROM AVI084PLA WHERE Descripcion = @v0", "PUESTO " & nombre)(0))
            ' An employee with street HIDALGO, municipality 039 of JAL, warehouse 1, the new
            ' position and an entry date, all of which the editor must bring back.
            PruebaPersonal.Consulta("INSERT INTO AVI085EMP (Nombre, ApellidoPaterno, Calle, Pais, Estado, Municipio, Almacen, Plaza, FechaIngreso, Activo) VALUES (@v0, 'RUIZ', 'HIDALGO', 'MEX', 'JAL', '039', 1, @v1, '2020-01-15', 1)", nombre, plaza)
            Dim numero As String = CStr(PruebaPersonal.Consulta("SELECT Empleado FROM AVI085EMP WHERE Nombre = @v0", nombre)(0))
            Dim mdi = Sesion.Iniciar()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatEmpleados")
            Dim dgv = CType(Caja(lista, "dgvEmpleados"), DataGridView)
            ' The list is searched by the employee number and its first row is made current, so
            ' Modificar opens that employee.
            Caja(lista, "tbBuscar").Text = numero
            CType(Caja(lista, "btnBuscar"), Button).PerformClick()
            dgv.CurrentCell = dgv.Rows(0).Cells(0)

            Dim traido As String = Nothing, cuentas As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmEmpleado", Sub(f)
                                                             ' traido joins name, street, municipality code,
                                                             ' position and entry date with '|'; the position's
                                                             ' description is appended once frmPlaza opens from
                                                             ' the form.
                                                             traido = Caja(f, "tbNombre").Text & "|" & Caja(f, "tbCalle").Text & "|" & CType(Caja(f, "cmbMunicipio"), ComboBox).SelectedValue & "|" & CType(Caja(f, "cmbPlaza"), ComboBox).SelectedValue & "|" & CType(Caja(f, "dtpFechaIngreso"), DateTimePicker).Value.ToString("yyyy-MM-dd")
                                                             ' A blank name with Aceptar must be refused and keep
                                                             ' the form open; its refusal is the first message.
                                                             Caja(f, "tbNombre").Text = ""
                                                             CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                                             Caja(f, "tbNombre").Text = nombre
                                                             CType(Caja(f, "TabClientes"), TabControl).SelectedTab = CType(Caja(f, "tpPuestoDeTrabajo"), TabPage)
                                                             ' Registered before btnPlaza is clicked, so the
                                                             ' position screen opened from the employee is read
                                                             ' and closed.
                                                             Prueba046Catalogos.CuandoAbra("frmPlaza", Sub(p)
                                                                                                     traido &= "|" & Caja(p, "tbDescripcion").Text
                                                                                                     p.Close()
                                                                                                 End Sub)
                                                             CType(Caja(f, "btnPlaza"), Button).PerformClick()
                                                             ' Each bank|account pair is typed into
                                                             ' frmAgregarCuentasFinancieras, whose handler is
                                                             ' registered again before each click on
                                                             ' btnAgregarCuentas.
                                                             For Each cuenta In {"002|111222333", "012|444555666"}
                                                                 Prueba046Catalogos.CuandoAbra("frmAgregarCuentasFinancieras", Sub(c)
                                                                                                                                  Caja(c, "tbBanco").Text = cuenta.Split("|"c)(0)
                                                                                                                                  Caja(c, "tbCuenta").Text = cuenta.Split("|"c)(1)
                                                                                                                                  CType(Caja(c, "btnAceptar"), Button).PerformClick()
                                                                                                                              End Sub)
                                                                 CType(Caja(f, "btnAgregarCuentas"), Button).PerformClick()
                                                             Next
                                                             Dim rejilla = CType(Caja(f, "dgvCuentasBancarias"), DataGridView)
                                                             ' A click on column 5 of the first row deletes the
                                                             ' first account, 002|111222333; the second message
                                                             ' names that account, and the grid keeps only the
                                                             ' other.
                                                             GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(5, 0)})
                                                             ' Bank in cell 1 and account in cell 4 of each row
                                                             ' still in the grid.
                                                             cuentas = String.Join(",", rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & "|" & r.Cells(4).Value))
                                                             Caja(f, "tbCalle").Text = "MORELOS"
                                                             ' The profile is the name without spaces; saving
                                                             ' with it makes the employee a user of the
                                                             ' position's group, group 1.
                                                             Caja(f, "tbPerfil").Text = nombre.Replace(" ", "")
                                                             ' The leave is the Baja box with its reason,
                                                             ' expected back as Activo false and MotivoBaja.
                                                             CType(Caja(f, "chbBaja"), CheckBox).Checked = True
                                                             Caja(f, "tbMotivoBaja").Text = "RENUNCIA"
                                                             CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                                             If f.Visible Then f.Close()
                                                         End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal(nombre & "|HIDALGO|039|" & plaza & "|2020-01-15|PUESTO " & nombre, traido)
            Assert.Contains("Debe especificar un nombre para el empleado", contestador.Mensajes(0))
            Assert.Contains("111222333", contestador.Mensajes(1))
            Assert.Equal("012|444555666", cuentas)
            ' MAX and COUNT over the employee's accounts: one row, 012 and 444555666, must remain
            ' in the table.
            Assert.Equal({"012", "444555666", "1"}, PruebaPersonal.Consulta("SELECT MAX(Banco), MAX(Cuenta), COUNT(*) FROM AVI085EMPC WHERE Empleado = @v0", numero).Select(Function(c) CStr(c)))
            Dim fila = PruebaPersonal.Consulta("SELECT Nombre, Calle, Municipio, Plaza, Activo, MotivoBaja FROM AVI085EMP WHERE Empleado = @v0", numero)
            Assert.Equal({nombre, "MORELOS", "039", plaza, "False", "RENUNCIA"}, fila.Select(Function(c) CStr(c)))
            ' Group 1 is the group of the position inserted at the start; the user's name is name
            ' and paternal surname.
            Assert.Equal({"1", nombre & " RUIZ"}, PruebaPersonal.Consulta("SELECT Grupo, Nombre FROM AVI091USU WHERE Perfil = @v0", nombre.Replace(" ", "")).Select(Function(c) CStr(c)))
            ' Deletes the user so the next run can create a profile of its own.
            PruebaPersonal.Consulta("DELETE FROM AVI091USU WHERE Perfil = @v0", nombre.Replace(" ", ""))

            ' The row is made current again before Borrar, and the confirmation is answered Yes.
            dgv.CurrentCell = dgv.Rows(0).Cells(0)
            contestador.Respuesta = DialogResult.Yes
            Dim borrado As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmEmpleado", Sub(f)
                                                             ' The form opened for deletion must show the data
                                                             ' just saved: the new street, the leave reason and
                                                             ' one account.
                                                             borrado = Caja(f, "tbCalle").Text & "|" & Caja(f, "tbMotivoBaja").Text & "|" & CType(Caja(f, "dgvCuentasBancarias"), DataGridView).Rows.Count
                                                             CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                                             If f.Visible Then f.Close()
                                                         End Sub)
            CType(Caja(lista, "btnBaja"), Button).PerformClick()
            Assert.Equal("MORELOS|RENUNCIA|1", borrado)
            ' Both the employee and its accounts must be gone, and the list, whose search by
            ' number now finds nothing, must be empty.
            Assert.Null(PruebaPersonal.Consulta("SELECT Nombre FROM AVI085EMP WHERE Empleado = @v0", numero))
            Assert.Null(PruebaPersonal.Consulta("SELECT Cuenta FROM AVI085EMPC WHERE Empleado = @v0", numero))
            Assert.Equal(0, dgv.Rows.Count)
            mdi.Close()
        End Using
    End Sub
End Class
