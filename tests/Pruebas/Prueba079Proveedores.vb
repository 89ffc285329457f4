' Drives the supplier catalogue from the main menu, checking the result in AVI010PRV, in its grid,
' and in the messages that ContestadorDeMensajes records and answers. Each action registers a
' handler with CuandoAbra for the dialog it expects, then clicks the grid button that opens that
' dialog; the assertions after the click rely on the handler having filled the dialog and closed
' it. The first test adds a supplier (first refused for lacking a phone), modifies its regime by
' typing it, and deletes it. The second test inserts a supplier directly and works its deposit
' accounts while frmProveedores is open, collecting grid snapshots that are checked once the
' dialog ends.
Imports Xunit

''' <summary>
''' Terceros > Proveedores > Catálogo: the suppliers grid (046 frmCatalogoGenerico on AVI010PRV)
''' opens 079's ucProveedores in 068's frmProveedores to add, modify and delete a supplier, with
''' its tax regime picked from the SAT catalogue or typed.
''' </summary>
Public Class Prueba079Proveedores

    ''' <summary>
    ''' Finds a control by name through Prueba046Catalogos.Caja; it is used for the catalogue form
    ''' and for every dialog alike.
    ''' </summary>
    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>A key typed in a box, as the keyboard hands it to the box's KeyPress handlers.</summary>
    Private Shared Sub Tecla(caja As Control, tecla As Char)
        ' Calls the protected OnKeyPress through reflection, so the box's KeyPress handlers run
        ' without focus or a real keyboard; the test uses it to send Enter (13) to the regime box.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(tecla)})
    End Sub

    ''' <summary>
    ''' Makes the row whose first cell equals llave current, so Modificar and Borrar act on that
    ''' supplier; First throws if the row is not in the grid.
    ''' </summary>
    Private Shared Sub Seleccionar(rejilla As DataGridView, llave As Integer)
        rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = llave).Cells(0)
        ' Lets selection-change handlers run before the next button reads the current row.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Nuevo: the regime is picked in the search dialog over SAT.SATRegimenFiscal; a supplier with
    ''' no phone is refused, then saved with one. Modificar brings it, the regime typed and looked
    ''' up (Enter) replaces it. Borrar, confirmed, deletes it.
    ''' </summary>
    <Fact>
    Public Sub AgregaModificaYBorraUnProveedorDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            ' Ticks make the name unique per run, so the later SELECT by Nombre finds only this
            ' supplier.
            Dim nombre As String = "PROVEEDOR " & Now.Ticks
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim rejilla As Form = Prueba046Catalogos.Abrir(mdi, "TerProCatalogo")
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)

            Prueba046Catalogos.CuandoAbra("frmProveedores",
                Sub(f)
                    Caja(f, "tbNombre").Text = nombre
                    Caja(f, "tbRFC").Text = "XAXX010101000"
                    ' Nested handler for the regime search: it searches "Confianza" and accepts
                    ' the first row, which the checks below expect as regime 626, described as
                    ' "Régimen Simplificado de Confianza".
                    Prueba046Catalogos.CuandoAbra("frmBuscar",
                        Sub(b)
                            Caja(b, "tbCadena").Text = "Confianza"
                            CType(Caja(b, "btnBuscar"), Button).PerformClick()
                            Dim lista = CType(Caja(b, "dgvRegistros"), DataGridView)
                            lista.CurrentCell = lista.Item(0, 0)
                            CType(Caja(b, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    CType(Caja(f, "btnRegimenFiscal"), Button).PerformClick()
                    ' This first Aceptar has no phone and is refused (Mensajes(0) below), so the
                    ' dialog stays open for the mobile number and a second Aceptar.
                    CType(Caja(f, "btnAceptar"), Button).PerformClick()
                    Caja(f, "tbCelular").Text = "5512345678"
                    CType(Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Assert.Contains("Debe especificar al menos un numero de celular o telefono", contestador.Mensajes(0))
            ' Activo + 0 turns the flag into a number, so the joined values read "1"; fila(0) is
            ' the new supplier number and the remaining fields are joined with "|".
            Dim fila = Prueba046Catalogos.Consulta("SELECT Proveedor, RFC, RegimenFiscal, Movil, Activo + 0, Usuario FROM AVI010PRV WHERE Nombre = @v", nombre)
            Dim numero As Integer = CInt(fila(0))
            Assert.Equal("XAXX010101000|626|5512345678|1|" & Sesion.Usuario, String.Join("|", fila.Skip(1)))
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)

            Seleccionar(dgv, numero)
            Dim traido As String = Nothing, descripcion As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmProveedores",
                Sub(f)
                    ' Captured before any change, to prove that Modificar loaded the stored name
                    ' and the regime's description.
                    traido = Caja(f, "tbNombre").Text & "|" & Caja(f, "tbRFDescripcion").Text
                    Caja(f, "tbRegimenFiscal").Text = "601"
                    ' Enter after typing 601 triggers the lookup that replaces the description,
                    ' read back just after.
                    Tecla(Caja(f, "tbRegimenFiscal"), ChrW(13))
                    descripcion = Caja(f, "tbRFDescripcion").Text
                    Caja(f, "tbTelefono1").Text = "5598765432"
                    CType(Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal(nombre & "|Régimen Simplificado de Confianza", traido)
            Assert.Equal("General de Ley Personas Morales", descripcion)
            ' The expected 601 is boxed as an Integer, so the column must come back as that type
            ' for the arrays to be equal.
            Assert.Equal({CObj(601), "5598765432"}, Prueba046Catalogos.Consulta("SELECT RegimenFiscal, Telefono1 FROM AVI010PRV WHERE Proveedor = @v", numero))

            Seleccionar(dgv, numero)
            ' Yes answers the deletion confirmation; Borrar also opens frmProveedores, and its
            ' Aceptar carries out the delete.
            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra("frmProveedores", Sub(f) CType(Caja(f, "btnAceptar"), Button).PerformClick())
            CType(Caja(rejilla, "btnBorrar"), Button).PerformClick()
            ' Consulta gives Nothing when no row matches.
            Assert.Null(Prueba046Catalogos.Consulta("SELECT Nombre FROM AVI010PRV WHERE Proveedor = @v", numero))
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' After the start-up, a supplier brought with Modificar gets on its deposit-accounts tab an account
    ''' with its bank (from the SAT catalogue, refreshed with Herramientas > Actualizar XMLs), number,
    ''' CLABE and currency, listed with the bank's name; its modify button changes the CLABE, and its
    ''' delete button, confirmed, removes it.
    ''' </summary>
    <Fact>
    Public Sub UnaCuentaParaDepositoSeAgregaModificaYBorra()
        ' Yes from the start answers the account-deletion warning, which is the only message the
        ' test tolerates.
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            ' Next free number: the highest number plus one, or 1 on an empty table (e.g. a
            ' highest of 37 gives 38).
            Dim numero As Integer = CInt(Prueba046Catalogos.Consulta("SELECT COALESCE(MAX(Proveedor), 0) + 1 FROM AVI010PRV")(0))
            Prueba046Catalogos.Consulta("INSERT INTO AVI010PRV (Proveedor, Nombre, RFC, RegimenFiscal, Movil, Activo, Usuario) VALUES (@v, 'PROVEEDOR CON CUENTA', 'XAXX010101000', 601, '5512345678', 1, 'CAJERO1')", numero)
            ' INSERT IGNORE keeps an existing bank row, so bank code 002 is always there for the
            ' banks combo.
            Prueba046Catalogos.Consulta("INSERT IGNORE INTO SAT.SATBancos (Banco, Descripcion) VALUES ('002', 'BANAMEX')")
            Dim mdi = Sesion.Iniciar()
            ' Reads a non-public menu-item property of the main form by its name and clicks that
            ' item.
            Dim clic = Sub(opcion As String) CType(mdi.GetType().GetProperty(opcion, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
            clic("HerrActualizarXMLs")
            Dim rejilla As Form = Prueba046Catalogos.Abrir(mdi, "TerProCatalogo")
            Dim listadas As New List(Of String)
            Dim Cuentas = Function(f As Form) CType(Caja(f, "dgvCuentasParaDeposito"), DataGridView)
            ' One snapshot per call: each row's first five cells joined with "|", rows joined with
            ' commas, so an empty grid gives "".
            Dim Listar = Sub(f As Form) listadas.Add(String.Join(",", Cuentas(f).Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value}|{r.Cells(1).Value}|{r.Cells(2).Value}|{r.Cells(3).Value}|{r.Cells(4).Value}")))
            Prueba046Catalogos.CuandoAbra("frmProveedores",
                Sub(f)
                    Dim pestañas = CType(Caja(f, "TabProveedores"), TabControl)
                    ' DoEvents lets the tab change handlers run before btnAgregarCPD is clicked.
                    pestañas.SelectedTab = CType(Caja(f, "tpCuentasParaDeposito"), TabPage)
                    Application.DoEvents()
                    Prueba046Catalogos.CuandoAbra("frmCuentasParaDoT",
                        Sub(d)
                            CType(Caja(d, "cmbBancos"), ComboBox).SelectedValue = "002"
                            Sesion.Escribir(Caja(d, "tbNoCuenta"), "1234567890")
                            Sesion.Escribir(Caja(d, "tbClabe"), "002180012345678901")
                            CType(Caja(d, "cmbTipoDeMoneda"), ComboBox).SelectedValue = "MXN"
                            CType(Caja(d, "btnAceptar"), Button).PerformClick()
                            ' Closes the account dialog only if Aceptar left it open, so a refused
                            ' entry cannot leave it waiting.
                            If d.Visible Then d.Close()
                        End Sub)
                    CType(Caja(f, "btnAgregarCPD"), Button).PerformClick()
                    Listar(f)
                    Prueba046Catalogos.CuandoAbra("frmCuentasParaDoT",
                        Sub(d)
                            Sesion.Escribir(Caja(d, "tbClabe"), "002180099999999999")
                            ' Leaving the box runs its leave handlers before Aceptar, as a user
                            ' moving on would.
                            Sesion.Salir(Caja(d, "tbClabe"))
                            CType(Caja(d, "btnAceptar"), Button).PerformClick()
                            If d.Visible Then d.Close()
                        End Sub)
                    ' The modify button's column is found by name; row 0 is the only account.
                    Prueba044CancelarFacturas.ClicEnCelda(Cuentas(f), Cuentas(f).Columns("dgvModificar").Index, 0)
                    Listar(f)
                    Prueba046Catalogos.CuandoAbra("frmCuentasParaDoT", Sub(d)
                                                                               CType(Caja(d, "btnAceptar"), Button).PerformClick()
                                                                               If d.Visible Then d.Close()
                                                                           End Sub)
                    Prueba044CancelarFacturas.ClicEnCelda(Cuentas(f), Cuentas(f).Columns("dgvEliminar").Index, 0)
                    Listar(f)
                    ' Hiding ends the supplier dialog without pressing its Aceptar, so
                    ' btnModificar's click returns.
                    f.Hide()
                End Sub)
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)
            Seleccionar(dgv, numero)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            ' Any message other than the deletion warning means a step was refused.
            Assert.Equal("", String.Join(" | ", contestador.Mensajes.Where(Function(m) Not m.Contains("Va a eliminar"))))
            ' The three snapshots are after adding, after the CLABE change, and after deleting
            ' (empty).
            Assert.Equal({"002|BANAMEX|1234567890|002180012345678901|MXN", "002|BANAMEX|1234567890|002180099999999999|MXN", ""}, listadas.ToArray())
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Va a eliminar la cuenta"))
            Assert.Null(Prueba046Catalogos.Consulta("SELECT Cuenta FROM AVI010PRVC WHERE Proveedor = @v", numero))
            mdi.Dispose()
        End Using
    End Sub
End Class
