' Works the level-code catalog of the second code level through the menus: a two-level code
' structure is inserted, activated from the generator's history grid, and the menu is started
' again so the level list shows the structure's second level. The same list then drives the
' frmCapturaNivel editor through Nuevo, Modificar and Borrar. Each step is checked against the
' AVI015CNFN2 table, keyed by structure and code. The handler passed to CuandoAbra fills the
' editor each button opens, and the ContestadorDeMensajes answers and records the message boxes
' the forms raise on the way.
Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Herramientas > Código > Captura nivel 2 (023): under the code structure put to use in Configurar
''' generador and taken by the next start, a level code is added, refused when repeated, modified
''' and deleted through its editor, on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba023CapturaNiveles

    ''' <summary>
    ''' Clicking alone queues the form's work; DoEvents lets the click's handlers and any follow-up
    ''' messages run before the caller reads results.
    ''' </summary>
    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub CodigoDeNivelDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Consulta("INSERT INTO AVI015CNF (Descripcion, TipoDeCaracteresN1, CantidadDeCaracteresN1, DescripcionN1, UsarTablaN1, " &
                     "TipoDeCaracteresN2, CantidadDeCaracteresN2, DescripcionN2, UsarTablaN2) VALUES ('PRUEBA 023', 'N', 2, 'DEPARTAMENTO', 'AVI015CNFN1', 'N', 3, 'FAMILIA', 'AVI015CNFN2')")
            Dim estructura = CInt(Consulta("SELECT MAX(Id) FROM AVI015CNF")(0))
            ' The structure is put to use in Configurar generador; the next start takes its tables.
            Dim mdi = MenuPrincipal()
            Dim generador = CType(Caja(Abrir(mdi, "HerCGCConfiguraGenerador"), "dgvHistorial"), DataGridView)
            contestador.Respuesta = DialogResult.Yes
            ' OnCellClick is protected, so it is reached through reflection; invoking it raises
            ' CellClick on the row whose first cell holds this structure's Id, in the dgvUtilizar
            ' column, as a real click would.
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(generador,
                {New DataGridViewCellEventArgs(generador.Columns("dgvUtilizar").Index, generador.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = estructura).Index)})
            ' The Yes answer is only for that confirmation; later boxes in this test are answered
            ' OK until a Yes is needed again.
            contestador.Respuesta = DialogResult.OK
            mdi.Dispose()
            mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "HerCGCCapturaNivel2")
            Assert.Equal("FAMILIA", Caja(lista, "lblCorrespondeA").Text)

            ' The same code 101 is entered twice: the first attempt must save, and the second must
            ' be refused as a duplicate, each checked against the last message shown.
            For Each intento In {"grabo correctamente", "ya existe"}
                CuandoAbra("frmCapturaNivel", Sub(f)
                                                  Caja(f, "tbCodigo").Text = "101"
                                                  Caja(f, "tbDescripcion").Text = "HERRAMIENTAS"
                                                  Aceptar(f)
                                                  ' Aceptar may leave the editor open, so it is closed
                                                  ' only when still visible; this covers both the
                                                  ' saved and the refused attempt.
                                                  If f.Visible Then f.Close()
                                              End Sub)
                CType(Caja(lista, "btnNuevo"), Button).PerformClick()
                Assert.Contains(intento, contestador.Mensajes.Last())
            Next
            ' Evaluated afresh on each call, so it reads the current description; when no row
            ' exists the result is Nothing, which is what the Borrar step asserts.
            Dim Fila = Function() Consulta("SELECT Descripcion FROM AVI015CNFN2 WHERE IdEstructura = @v AND Codigo = '101'", estructura)
            Assert.Equal("HERRAMIENTAS", Fila()(0))
            Dim dgv = CType(Caja(lista, "dgvRegistros"), DataGridView)
            Dim Seleccionar = Sub()
                                  ' The row is matched by structure Id as well as code, because
                                  ' code 101 may exist under other structures in the same grid.
                                  dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = estructura AndAlso CStr(r.Cells(1).Value) = "101").Cells(1)
                                  Application.DoEvents()
                              End Sub

            Seleccionar()
            Dim traida As String = Nothing
            ' traida keeps the description the editor loaded, proving Modificar brought in the
            ' selected row before it is overwritten.
            CuandoAbra("frmCapturaNivel", Sub(f)
                                              traida = Caja(f, "tbDescripcion").Text
                                              Caja(f, "tbDescripcion").Text = "FERRETERIA"
                                              Aceptar(f)
                                          End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("HERRAMIENTAS", traida)
            Assert.Equal("FERRETERIA", Fila()(0))

            Seleccionar()
            ' Yes answers the deletion confirmation; the editor then only needs Aceptar for the
            ' row to go.
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmCapturaNivel", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.Null(Fila())
            mdi.Dispose()
        End Using
    End Sub

End Class
