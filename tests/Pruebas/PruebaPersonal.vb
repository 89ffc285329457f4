Imports Xunit
Imports MySqlConnector

''' <summary>
''' Personal > Catálogos and Control de ingreso (issue 12) on the MariaDB of BaseDeDatos/iniciar.sh,
''' from the menu items of the main window behind the licence gate (Prueba046Catalogos.MenuPrincipal).
''' </summary>
Public Class PruebaPersonal
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    ''' <summary>The first row of a query on the store database, read straight from MariaDB, or Nothing.</summary>
    Friend Shared Function Consulta(sql As String, ParamArray valores As Object()) As Object()
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        Using cn As New MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i As Integer = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@v" & i, valores(i))
                Next
                Using lector = cmd.ExecuteReader()
                    If Not lector.Read() Then Return Nothing
                    Dim fila(lector.FieldCount - 1) As Object
                    lector.GetValues(fila)
                    Return fila
                End Using
            End Using
        End Using
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    Private Shared Sub Pulsar(f As Control, boton As String)
        CType(Caja(f, boton), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the grid's row whose first cell is llave, as a click on it does.</summary>
    Private Shared Sub Seleccionar(rejilla As DataGridView, llave As Object)
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(llave))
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
            Dim descripcion As String = tabla & " " & Now.Ticks
            Dim clave As String = "N" & (Now.Ticks Mod 100000000)
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, opcion)
            Dim dgv = CType(Caja(lista, rejilla), DataGridView)

            Prueba046Catalogos.CuandoAbra(editor, Sub(f)
                                                      Pulsar(f, "btnAceptar")
                                                      If claveCaja <> "" Then Caja(f, claveCaja).Text = clave
                                                      Caja(f, "tbDescripcion").Text = descripcion
                                                      Pulsar(f, "btnAceptar")
                                                  End Sub)
            Pulsar(lista, "btnNuevo")
            Assert.Contains("Debe especificar un", contestador.Mensajes(0))
            Dim numero As String = Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\w+)").Groups(1).Value
            If claveCaja <> "" Then Assert.Equal(clave, numero)
            Dim fila = Consulta($"SELECT Descripcion, Usuario, `Fecha de actualizacion` FROM {tabla} WHERE {llave} = @v0", numero)
            Assert.Equal({descripcion, "CAJERO1"}, fila.Take(2).Select(Function(c) CStr(c)))
            Assert.Equal(Today, CDate(fila(2)).Date)
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = numero AndAlso CStr(r.Cells(1).Value) = descripcion)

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
            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra(editor, Sub(f) Pulsar(f, "btnAceptar"))
            Pulsar(lista, borrar)
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Consulta($"SELECT Descripcion FROM {tabla} WHERE {llave} = @v0", numero))
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = numero)
            mdi.Dispose()
        End Using
    End Sub
End Class
