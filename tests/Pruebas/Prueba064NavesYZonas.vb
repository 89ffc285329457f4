' Tests the warehouse's bay, zone and shelf catalogues through the main menu's list screens and
' their editors. Each test seeds what it needs in the database, opens a list, and registers an
' editor handler with CuandoAbra before the click that opens that editor. It then checks the list
' grid and re-reads the table after each add, modify and delete. Aceptar and Seleccionar pump the
' message queue after acting so that handlers on the screens run before the next assertion. The
' new record's number comes from the last message the answerer caught.
Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Almacenes > Configurar > Naves and Zonas (064): the warehouse's bays, and the zones of the bay
''' picked in the list, are added, modified and deleted through their editors on the MariaDB of
''' BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba064NavesYZonas

    ''' <summary>
    ''' Presses the editor's Accept button and lets queued events run, so any message or save is
    ''' done before the caller reads it.
    ''' </summary>
    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the grid's row holding numero in the given column, as a click on it does.</summary>
    Private Sub Seleccionar(rejilla As DataGridView, columna As Integer, numero As Integer)
        ' First throws when no row holds numero, so a missing record fails the test here rather
        ' than acting on another row.
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(columna).Value) = numero)
        ' Making a cell current moves the grid's current row, which is what Modificar, Borrar and
        ' Consultar act on.
        rejilla.CurrentCell = fila.Cells(0)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Naves: a bay typed with its location is saved in the session's warehouse and listed;
    ''' Modificar brings it and saves it inactive; Borrar, confirmed, deletes it; a search then finds
    ''' nothing, and Modificar and Consultar open nothing.
    ''' </summary>
    <Fact>
    Public Sub NavesDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            ' Ticks mod 100000 gives a description from "NAVE 0" to "NAVE 99999", so rows left by
            ' earlier runs are unlikely to match the later search.
            Dim descripcion = "NAVE " & (Now.Ticks Mod 100000)
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "AlmConNaves")
            Dim dgv = CType(Caja(lista, "dgvNaves"), DataGridView)

            ' The handler is registered before btnNuevo is clicked, so it is in place when the
            ' click opens the editor.
            CuandoAbra("frmNave", Sub(f)
                                      Caja(f, "tbDescripcion").Text = descripcion
                                      Caja(f, "tbUbicacion").Text = "PATIO NORTE"
                                      Aceptar(f)
                                  End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            ' The saved message is expected to end with "numero" and the new id; with text
            ' "...numero 17", group 1 is "17". With no match the group is empty and CInt throws.
            Dim nave As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            ' A lambda, so each call re-reads the row after the latest change. Activo + 0 turns
            ' the bit into a number and CONCAT makes it text, giving "1" or "0". No row yields
            ' Nothing, which the later Assert.Null relies on.
            Dim Fila = Function() Consulta("SELECT Almacen, Descripcion, Ubicacion, CONCAT(Activo + 0) FROM AVI002NAV WHERE IdNave = @v", nave)
            Assert.Equal({CObj(1), descripcion, "PATIO NORTE", "1"}, Fila())
            ' Column 1 of the bays grid holds IdNave.
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(1).Value) = nave)

            Seleccionar(dgv, 1, nave)
            Dim traida As String = Nothing
            CuandoAbra("frmNave", Sub(f)
                                      ' The values are captured before being changed, to show that
                                      ' Modificar loaded the saved location and the active flag
                                      ' ("True").
                                      traida = Caja(f, "tbUbicacion").Text & "|" & CType(Caja(f, "chbActivo"), CheckBox).Checked
                                      CType(Caja(f, "chbActivo"), CheckBox).Checked = False
                                      Aceptar(f)
                                  End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("PATIO NORTE|True", traida)
            Assert.Equal({CObj(1), descripcion, "PATIO NORTE", "0"}, Fila())

            Seleccionar(dgv, 1, nave)
            ' Sets the answer to Borrar's confirmation before the click, since the question is
            ' asked while the click is running.
            contestador.Respuesta = DialogResult.Yes
            ' Borrar also opens the editor; pressing Accept there carries out the delete.
            CuandoAbra("frmNave", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Fila())
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(1).Value) = nave)

            ' A search that finds nothing leaves Modificar and Consultar no bay to open.
            Caja(lista, "tbBuscar").Text = descripcion
            CType(Caja(lista, "btnBuscar"), Button).PerformClick()
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            CType(Caja(lista, "btnConsultar"), Button).PerformClick()
            ' No editor handler is registered for these clicks. The only check is that the grid
            ' stays empty after the search for the deleted bay.
            Assert.Equal(0, dgv.Rows.Count)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Zonas: under the bay picked in the list's combo, a zone is added, modified and deleted; a
    ''' search then finds nothing, and Modificar and Consultar open nothing.
    ''' </summary>
    <Fact>
    Public Sub ZonasDeUnaNaveDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            ' The next IdNave is computed as MAX + 1 over all warehouses; IFNULL makes it 1 on an
            ' empty table. The bay belongs to warehouse 1, as the rows checked in these tests do.
            Consulta("INSERT INTO AVI002NAV (Almacen, IdNave, Descripcion, Activo) SELECT 1, IFNULL(MAX(IdNave), 0) + 1, 'NAVE DE ZONAS', 1 FROM AVI002NAV")
            ' Reads back the highest id, which is the bay just inserted unless another writer adds
            ' one in between.
            Dim nave = CInt(Consulta("SELECT MAX(IdNave) FROM AVI002NAV")(0))
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "AlmConZonas")
            Dim dgv = CType(Caja(lista, "dgvZonas"), DataGridView)
            ' Choosing the bay in the combo sets which bay's zones the list shows and where Nuevo
            ' puts a zone. DoEvents lets the list refresh.
            CType(Caja(lista, "cmbNave"), ComboBox).SelectedValue = nave
            Application.DoEvents()

            CuandoAbra("frmZona", Sub(f)
                                      Caja(f, "tbDescripcion").Text = "REFRIGERADOS"
                                      Aceptar(f)
                                  End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Dim zona As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            Dim Fila = Function() Consulta("SELECT Almacen, IdNave, Descripcion, CONCAT(Activo + 0) FROM AVI002ZNA WHERE IdZona = @v", zona)
            ' The new zone must carry the bay picked in the combo, not just warehouse 1.
            Assert.Equal({CObj(1), nave, "REFRIGERADOS", "1"}, Fila())
            ' Column 6 of the zones grid holds IdZona.
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(6).Value) = zona)

            Seleccionar(dgv, 6, zona)
            Dim traida As String = Nothing
            CuandoAbra("frmZona", Sub(f)
                                      traida = Caja(f, "tbDescripcion").Text
                                      Caja(f, "tbDescripcion").Text = "CONGELADOS"
                                      Aceptar(f)
                                  End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("REFRIGERADOS", traida)
            ' Only the description changed, so Activo is still "1".
            Assert.Equal({CObj(1), nave, "CONGELADOS", "1"}, Fila())

            Seleccionar(dgv, 6, zona)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmZona", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Fila())

            ' A search that finds nothing leaves Modificar and Consultar no zone to open.
            Caja(lista, "tbBuscar").Text = "CONGELADOS"
            CType(Caja(lista, "btnBuscar"), Button).PerformClick()
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            CType(Caja(lista, "btnConsultar"), Button).PerformClick()
            Assert.Equal(0, dgv.Rows.Count)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Anaqueles: in the bay and zone picked in the list's combos, a shelf typed with its stock limits and
    ''' measures is added, one without a description refused, and the shelf modified and deleted.
    ''' </summary>
    <Fact>
    Public Sub AnaquelesDeUnaZonaDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Consulta("INSERT INTO AVI002NAV (Almacen, IdNave, Descripcion, Activo) SELECT 1, IFNULL(MAX(IdNave), 0) + 1, 'NAVE DE ANAQUELES', 1 FROM AVI002NAV")
            Dim nave = CInt(Consulta("SELECT MAX(IdNave) FROM AVI002NAV")(0))
            ' The zone's id is MAX + 1 over the whole zones table, not per bay, and the zone is
            ' placed under the bay just made.
            Consulta("INSERT INTO AVI002ZNA (Almacen, IdNave, IdZona, Descripcion, Activo) SELECT 1, @v, IFNULL(MAX(IdZona), 0) + 1, 'PASILLO 1', 1 FROM AVI002ZNA", nave)
            Dim zona = CInt(Consulta("SELECT MAX(IdZona) FROM AVI002ZNA")(0))
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "AlmConAnaqueles")
            Dim dgv = CType(Caja(lista, "dgvAnaqueles"), DataGridView)
            ' The bay is set before the zone, since the zone combo is expected to list that bay's
            ' zones.
            CType(Caja(lista, "cmbNave"), ComboBox).SelectedValue = nave
            CType(Caja(lista, "cmbZona"), ComboBox).SelectedValue = zona
            Application.DoEvents()

            Dim rechazo As String = Nothing
            CuandoAbra("frmAnaquel", Sub(f)
                                         ' The first Accept, with an empty description, must be
                                         ' refused. The message is kept, then the same editor is
                                         ' filled and accepted again.
                                         Aceptar(f)
                                         ' LastOrDefault yields Nothing when nothing was shown,
                                         ' and the later Assert.Contains then fails.
                                         rechazo = contestador.Mensajes.LastOrDefault()
                                         Caja(f, "tbDescripcion").Text = "ANAQUEL A"
                                         Caja(f, "tbStockMinimo").Text = "5"
                                         Caja(f, "tbStockMaximo").Text = "40"
                                         Caja(f, "tbAlto").Text = "2"
                                         Aceptar(f)
                                     End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Contains("Debe especificar la descripcion", rechazo)
            Dim anaquel As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            Dim Fila = Function() Consulta("SELECT IdNave, IdZona, Descripcion, CONCAT(StockMaximo + 0), CONCAT(Alto + 0), CONCAT(Activo + 0) FROM AVI002ANA WHERE IdAnaquel = @v", anaquel)
            ' The decimal columns come back with three places, so 40 reads "40.000". The minimum
            ' typed is not selected here; it is checked through the editor below.
            Assert.Equal({CObj(nave), zona, "ANAQUEL A", "40.000", "2.000", "1"}, Fila())
            ' A local lambda that hides the class's Seleccionar. It finds the row by the IdAnaquel
            ' column's name instead of an index.
            Dim Seleccionar = Sub()
                                  dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("IdAnaquel").Value) = anaquel).Cells(0)
                                  Application.DoEvents()
                              End Sub

            Seleccionar()
            Dim traida As String = Nothing
            CuandoAbra("frmAnaquel", Sub(f)
                                         traida = Caja(f, "tbDescripcion").Text & "|" & Caja(f, "tbStockMinimo").Text
                                         Caja(f, "tbStockMaximo").Text = "60"
                                         CType(Caja(f, "chbActivo"), CheckBox).Checked = False
                                         Aceptar(f)
                                     End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            ' The editor shows the minimum stock as "5.000", the three-place form of the "5"
            ' typed.
            Assert.Equal("ANAQUEL A|5.000", traida)
            ' The new maximum 60 and the cleared active flag are saved; the bay, zone and height
            ' are unchanged.
            Assert.Equal({CObj(nave), zona, "ANAQUEL A", "60.000", "2.000", "0"}, Fila())

            Seleccionar()
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmAnaquel", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Fila())
            ' Disposing the main window also disposes the forms it owns, so no list is left open
            ' for the next test.
            mdi.Dispose()
        End Using
    End Sub

End Class
