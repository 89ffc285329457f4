Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Almacenes > Servicios (039): the category, subcategory and product-or-service lists open from
''' the menu and add, modify and delete their records through their editors on the MariaDB of
''' BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba039ProductosYServicios

    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the grid's row holding valor in the given column, as a click on it does.</summary>
    Private Sub Seleccionar(rejilla As DataGridView, columna As Integer, valor As String)
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(columna).Value) = valor)
        rejilla.CurrentCell = fila.Cells(0)
        Application.DoEvents()
    End Sub

    Private Shared Function Clave() As String
        Return "Z" & (Now.Ticks Mod 10000000)
    End Function

    ''' <summary>
    ''' The category cat with its subcategory S1 (RECARGAS), and Productos y servicios opened from
    ''' the menu with both picked in the list's combos.
    ''' </summary>
    Private Shared Function AbrirLaSubcategoria(cat As String, ByRef lista As Form) As ALVIVIO.mdiMenuPrincipal
        Consulta("INSERT INTO CategoriasPYS (Categoria, Descripcion) VALUES (@v, CONCAT('AAA ', @v))", cat)
        Consulta("INSERT INTO SubCategoriasPYS (Categoria, SubCategoria, Descripcion) VALUES (@v, 'S1', 'RECARGAS')", cat)
        Dim mdi = MenuPrincipal()
        lista = Abrir(mdi, "AlmSerProductosYServicios")
        CType(Caja(lista, "cmbCategorias"), ComboBox).SelectedValue = cat
        Application.DoEvents()
        CType(Caja(lista, "cmbSubCategorias"), ComboBox).SelectedValue = "S1"
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>
    ''' Categorías: a category typed in the editor is saved with its user and listed; Modifica
    ''' brings its description and saves the new one; Elimina, confirmed, deletes it. A category
    ''' with no description is refused.
    ''' </summary>
    <Fact>
    Public Sub CategoriasDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim cat = Clave()
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "AlmSerCategorias")
            Dim dgv = CType(Caja(lista, "dgvCategorias"), DataGridView)

            CuandoAbra("frmCategoriaPYS", Sub(f)
                                              Caja(f, "tbCategoria").Text = cat
                                              Aceptar(f)
                                              Caja(f, "tbDescripcion").Text = "REPARACIONES"
                                              Aceptar(f)
                                          End Sub)
            CType(Caja(lista, "btnAgregar"), Button).PerformClick()
            Assert.Contains("Debe especificar una descripcion", contestador.Mensajes(0))
            Assert.Contains("El registro se grabo con el codigo " & cat, contestador.Mensajes.Last())
            Assert.Equal({CObj("REPARACIONES"), Sesion.Usuario}, Consulta("SELECT Descripcion, Usuario FROM CategoriasPYS WHERE Categoria = @v", cat))
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = cat)

            Seleccionar(dgv, 0, cat)
            Dim traida As String = Nothing
            CuandoAbra("frmCategoriaPYS", Sub(f)
                                              traida = Caja(f, "tbDescripcion").Text
                                              Caja(f, "tbDescripcion").Text = "REPARACIONES Y AJUSTES"
                                              Aceptar(f)
                                          End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("REPARACIONES", traida)
            Assert.Equal("REPARACIONES Y AJUSTES", Consulta("SELECT Descripcion FROM CategoriasPYS WHERE Categoria = @v", cat)(0))

            Seleccionar(dgv, 0, cat)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmCategoriaPYS", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnEliminar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Consulta("SELECT Descripcion FROM CategoriasPYS WHERE Categoria = @v", cat))
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = cat)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' SubCategorías: under the category picked in the list's combo, a subcategory is added,
    ''' modified and deleted.
    ''' </summary>
    <Fact>
    Public Sub SubCategoriasDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim cat = Clave(), sub1 = "S1"
            Consulta("INSERT INTO CategoriasPYS (Categoria, Descripcion) VALUES (@v, CONCAT('AAA ', @v))", cat)
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "AlmSerSubCategorias")
            Dim dgv = CType(Caja(lista, "dgvSubCategorias"), DataGridView)
            CType(Caja(lista, "cmbCategorias"), ComboBox).SelectedValue = cat
            Application.DoEvents()
            Dim Fila = Function() Consulta("SELECT Descripcion, Usuario FROM SubCategoriasPYS WHERE Categoria = @v AND SubCategoria = 'S1'", cat)

            CuandoAbra("frmSubCategoria", Sub(f)
                                              Caja(f, "tbSubCategoria").Text = sub1
                                              Caja(f, "tbDescripcion").Text = "PLOMERIA"
                                              Aceptar(f)
                                          End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Equal({CObj("PLOMERIA"), Sesion.Usuario}, Fila())
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = sub1)

            Seleccionar(dgv, 1, sub1)
            Dim traida As String = Nothing
            CuandoAbra("frmSubCategoria", Sub(f)
                                              traida = Caja(f, "tbDescripcion").Text
                                              Caja(f, "tbDescripcion").Text = "PLOMERIA Y GAS"
                                              Aceptar(f)
                                          End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("PLOMERIA", traida)
            Assert.Equal({CObj("PLOMERIA Y GAS"), Sesion.Usuario}, Fila())

            Seleccionar(dgv, 1, sub1)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmSubCategoria", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Fila())
            Assert.Equal(0, dgv.Rows.Count)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Productos y servicios: under the category and subcategory picked in the list's combos, a
    ''' product or service is added with its code, modified and deleted.
    ''' </summary>
    <Fact>
    Public Sub ProductosYServiciosDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim cat = Clave(), codigo = "P" & Clave()
            Dim lista As Form = Nothing
            Dim mdi = AbrirLaSubcategoria(cat, lista)
            Dim dgv = CType(Caja(lista, "dgvPYS"), DataGridView)
            Dim Fila = Function() Consulta("SELECT Descripcion, Categoria, SubCategoria, Usuario FROM ProductosYServicios WHERE Codigo = @v", codigo)

            CuandoAbra("frmProductoOServicio", Sub(f)
                                                   Caja(f, "tbCodigo").Text = codigo
                                                   Caja(f, "tbDescripcion").Text = "RECARGA 100"
                                                   Aceptar(f)
                                               End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Equal({CObj("RECARGA 100"), cat, "S1", Sesion.Usuario}, Fila())
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = codigo)

            Seleccionar(dgv, 0, codigo)
            Dim traida As String = Nothing
            CuandoAbra("frmProductoOServicio", Sub(f)
                                                   traida = Caja(f, "tbDescripcion").Text
                                                   Caja(f, "tbDescripcion").Text = "RECARGA 200"
                                                   Aceptar(f)
                                               End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("RECARGA 100", traida)
            Assert.Equal({CObj("RECARGA 200"), cat, "S1", Sesion.Usuario}, Fila())

            ' A search that hides the selected row leaves Borrar nothing to open; the row shown
            ' again and selected is deleted.
            Seleccionar(dgv, 0, codigo)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra("frmProductoOServicio", Sub(f) Aceptar(f))
            Sesion.Escribir(Caja(lista, "tbBuscar"), "OTRA")
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.NotNull(Fila())
            Caja(lista, "tbBuscar").Text = ""
            Seleccionar(dgv, 0, codigo)
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Fila())
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' SubCategorías por páginas: with 51 subcategories in the category, page 2 typed in the page
    ''' box with Enter shows the second page.
    ''' </summary>
    <Fact>
    Public Sub SubCategoriasPorPaginas()
        Using contestador As New ContestadorDeMensajes
            Dim cat = Clave()
            Consulta("INSERT INTO CategoriasPYS (Categoria, Descripcion) VALUES (@v, CONCAT('AAA ', @v))", cat)
            Consulta("INSERT INTO SubCategoriasPYS (Categoria, SubCategoria, Descripcion) SELECT @v, CONCAT('S', LPAD(seq, 2, '0')), 'PAGINA' FROM seq_1_to_51", cat)
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "AlmSerSubCategorias")
            Dim dgv = CType(Caja(lista, "dgvSubCategorias"), DataGridView)
            CType(Caja(lista, "cmbCategorias"), ComboBox).SelectedValue = cat
            Application.DoEvents()
            Sesion.Escribir(Caja(lista, "tbPagina"), "2", ChrW(Keys.Enter))
            Assert.Equal("2/2:S51", $"{Caja(lista, "tbPagina").Text}/{Caja(lista, "tbPaginas").Text}:{dgv(1, 0).Value}")
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Productos y servicios por páginas: with 51 in the subcategory, page 2 typed in the page box
    ''' with Enter shows the second page.
    ''' </summary>
    <Fact>
    Public Sub ProductosYServiciosPorPaginas()
        Using contestador As New ContestadorDeMensajes
            Dim cat = Clave()
            Consulta("INSERT INTO ProductosYServicios (Codigo, Descripcion, Categoria, SubCategoria) SELECT CONCAT(@v, '-', LPAD(seq, 2, '0')), 'PAGINA', @v, 'S1' FROM seq_1_to_51", cat)
            Dim lista As Form = Nothing
            Dim mdi = AbrirLaSubcategoria(cat, lista)
            Dim dgv = CType(Caja(lista, "dgvPYS"), DataGridView)
            Sesion.Escribir(Caja(lista, "tbPagina"), "2", ChrW(Keys.Enter))
            Assert.Equal($"2/2:{cat}-51", $"{Caja(lista, "tbPagina").Text}/{Caja(lista, "tbPaginas").Text}:{dgv(0, 0).Value}")
            mdi.Dispose()
        End Using
    End Sub

End Class
