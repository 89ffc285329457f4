Imports System.Data.OleDb
''' <summary>
''' Browses the product and service catalogue fifty rows at a time, filtered by the selected
''' category, subcategory and search text, and opens a modal detail dialog to add, change, view or
''' delete the selected item. On Load it fills the category combo, then the subcategories of the
''' first category, then shows page 1; changing either combo or searching with Enter queries again
''' from page 1. Every paging routine reads the category, subcategory and search text straight from
''' the controls, asks the paging call for one page and writes the resulting page and page count
''' back into tbPagina and tbPaginas, so those two boxes hold the paging state between calls. The
''' grid row last entered is kept in gRenglon, and its Codigo cell is what the dialogs receive. SRV,
''' BDD and Usuario must be set before the control loads, since Load already queries with them.
''' </summary>
Public Class ucProductosYServicios
#Region "Declaracion_de_Variables"
    ''' <summary>
    ''' Server name set through SRV; it goes into every query and is passed to the detail dialog as
    ''' Servidor.
    ''' </summary>
    Private pSRV As String = ""
    ''' <summary>
    ''' Database name set through BDD; it goes alongside pSRV into every query and is passed to the
    ''' dialog as BaseDeDatos.
    ''' </summary>
    Private pBDD As String = ""
    ''' <summary>
    ''' User name set through Usuario; it is only passed on to the detail dialog.
    ''' </summary>
    Private pUsuario As String = ""
    ''' <summary>
    ''' True while LlenarCombos binds the combos, so cmbCategorias_SelectedIndexChanged doesn't
    ''' query subcategories or load a page for each selection made during binding.
    ''' </summary>
    Private LlenandoCombos As Boolean = False
    Private gColumna As Integer = 0
    ''' <summary>
    ''' Row index of the grid cell last entered or double-clicked. Header events give -1, and the
    ''' action routines refuse any value below 0.
    ''' </summary>
    Private gRenglon As Integer = 0
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page passed to every paging call.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Column positions in dgvPYS, in the order the designer adds the columns; moving a column in
    ''' the designer means changing these too. cat_Columnas sizes the blank row that LlenarGridPYS
    ''' adds.
    ''' </summary>
    Private Const cat_Codigo As Integer = 0
    Private Const cat_Descripcion As Integer = 1
    Private Const cat_Categoria As Integer = 2
    Private Const cat_SubCategoria As Integer = 3
    Private Const cat_Usuario As Integer = 4
    Private Const cat_FechaActualizacion As Integer = 5
    Private Const cat_Columnas As Integer = 6
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' The same class serves the category lookups (oConsCategorias, used for both combos) and the
    ''' paging (oMantPYS).
    ''' </summary>
    Private oConsCategorias As New clsALVIVIO.clsMantProductosYServicios
    Private oConsSCategorias As New clsALVIVIO.clsMantProductosYServicios
    Private oMantPYS As New clsALVIVIO.clsMantProductosYServicios
#End Region
#Region "Propiedades_Publicas"
    Public WriteOnly Property SRV() As String
        Set(ByVal servidor As String)
            pSRV = servidor
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(ByVal basededatos As String)
            pBDD = basededatos
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal usuario_registrado As String)
            pUsuario = usuario_registrado
        End Set
    End Property
#End Region
    'Procedimiento que detecta la casilla en la que se hizo doble click
    Private Sub dgvPYS_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPYS.CellDoubleClick
        ' The cell is recorded first because ClickEnBotonModificar reads the item code from row
        ' gRenglon; a double click on a column header gives row -1 and opens nothing.
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        Call ClickEnBotonModificar()
    End Sub
    ''' <summary>
    ''' Keeps gRenglon on the cell the user moved into, by mouse or keyboard, so the bottom buttons
    ''' act on that row.
    ''' </summary>
    Private Sub dgvPYS_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPYS.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    'Procedimiento llamado cuando se hace clic en el botón buscar
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Sends the search text to the paging call from page 1, unlike typing, which only filters
        ' the rows already loaded.
        Call BuscarInformacion()
    End Sub
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        ' A new helper is built on every click, given the tutorial address and asked to show it.
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        oVideoTutorial.Video = "https://www.youtube.com/watch?v=82axVlRFSTE"
        oVideoTutorial.VideoTutorial()
    End Sub
    ' -- Procedimientos que facilitan la paginación
    'Procedimiento llamado cuando se presiona el botón que nos lleva a la primera pagina.
    Private Sub btnInicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInicio.Click
        Call AccionTeclaInicio()
    End Sub
    'Procedimiento llamado cuando se presiona el botón que nos lleva a la página anterior
    Private Sub btnAtras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAtras.Click
        Call AccionFlechaIzquierda()
    End Sub
    'Procedimiento llamado cuando se presiona el botón que nos lleva a la página siguiente
    Private Sub btnAdelante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdelante.Click
        Call AccionFlechaDerecha()
    End Sub
    'Procedimiento llamado cuando se presiona el botón que nos lleva a la última página
    Private Sub btnFinal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinal.Click
        Call AccionTeclaFin()
    End Sub
    'Procedimiento llamado al hacer clic en el botón de Nuevo
    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Call ClickEnBotonNuevo()
    End Sub
    'Procedimiento llamado al hacer clic en el botón Modificar
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Call ClickEnBotonModificar()
    End Sub
    'Procedimiento llamado al hacer clic en el botón Consultar
    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        Call ClickEnBotonConsultar()
    End Sub
    'Procedimiento llamado al hacer clic en el botón borrar
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        Call ClickEnBotonBorrar()
    End Sub
    Private Sub dgvPYS_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvPYS.EditingControlShowing
        ' Edits can only start from code, since the grid is EditProgrammatically and every column
        ' is read-only; a text editor that does appear forces upper case, like the search box.
        If TypeOf e.Control Is TextBox Then
            DirectCast(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
    Private Sub tbBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBuscar.GotFocus
        ' Highlights the search box while it has focus; tbBuscar_LostFocus restores the default
        ' colour.
        tbBuscar.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' The keypad keys mirror the navigation keys printed on them, so Home and 7, PageUp and 9,
    ''' PageDown and 3, and End and 1 behave alike with NumLock on or off.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case (e.KeyCode)
            'Inicio
            Case Keys.Home, Keys.NumPad7
                Call AccionTeclaInicio()
                'Página Anterior
            Case Keys.Left, Keys.NumPad4, Keys.PageUp, Keys.NumPad9
                Call AccionFlechaIzquierda()
                'Página Siguiente
            Case Keys.Right, Keys.NumPad6, Keys.PageDown, Keys.NumPad3
                Call AccionFlechaDerecha()
                'Fin
            Case Keys.End, Keys.NumPad1
                Call AccionTeclaFin()
                'Intro
            Case Keys.Enter
                Call AccionTeclaIntro(True)
            Case Keys.NumPad2, Keys.NumPad8, Keys.NumPad5, Keys.Up
        End Select
    End Sub
    'Validación de Entrada de Busqueda
    Private Sub tbBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        ' Enter runs a full query from page 1; every other key passes through, and the text it
        ' changes only filters the loaded page through TextChanged.
        If e.KeyChar = Chr(Keys.Enter) Then
            Call BuscarInformacion()
        End If
    End Sub
    Private Sub tbPagina_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbPagina.KeyPress
        Dim lNumero As Integer
        Dim lNumeroDePaginas As Integer
        If e.KeyChar = Chr(Keys.Enter) Then
            lNumero = 0
            lNumeroDePaginas = 0
            If IsNumeric(tbPagina.Text) = True Then
                lNumero = CInt(tbPagina.Text)
            End If
            If IsNumeric(tbPaginas.Text) = True Then
                lNumeroDePaginas = CInt(tbPaginas.Text)
            End If
            If lNumero > 0 Then
                If lNumero > lNumeroDePaginas Then
                    tbPagina.Text = CStr(lNumeroDePaginas)
                End If
            Else
                tbPagina.Text = CStr(1)
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Call AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            Exit Sub
        End If
        Dim caracter As Short = Asc(UCase(e.KeyChar))
        caracter = oProcGenerales.SoloNumeros(caracter, False)
        If caracter = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Order matters here: the combos must be bound before InicializarCombos selects their first
    ''' items. A page is only requested when a subcategory exists, so with none the grid stays
    ''' empty. Any exception while loading is caught and shown in a message.
    ''' </summary>
    Private Sub ucSubCategorias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call LlenarCombos()
            Call InicializarCombos()
            If cmbSubCategorias.Items.Count > 0 Then
                tbPagina.Text = "1"
                Call AccionTeclaInicio()
                Exit Sub
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tbBuscar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = System.Windows.Forms.Control.DefaultBackColor
    End Sub
    'Procedimiento para definir el comportamiento del "grid" ante la presion de una tecla especial
    Private Sub dgvRegistros_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles dgvPYS.PreviewKeyDown
        Select Case (e.KeyCode)
            'Movimientos Manejados Por el Grid
            Case Keys.PageUp    ' Pagina Anterior
            Case Keys.PageDown  ' Página siguiente
            Case Keys.NumPad1 ' Final
            Case Keys.NumPad7 ' Inicio
            Case Keys.Left, Keys.NumPad4      ' Flecha Izquierda
            Case Keys.Right, Keys.NumPad6     ' Flecha Derecha
            Case Keys.Enter
            Case Keys.End
            Case Keys.Home
            Case Keys.NumPad5 ' Aqui aparece Seleccionado todo el Grid
            Case Else
                If e.IsInputKey = True Then
                End If
        End Select
    End Sub
    'Procedimiento llamado cuando se da enter en algun reglon
    Private Sub dgvRegistros_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPYS.RowEnter
        ' Row changes also update the position; CellEnter writes the same two fields, so whichever
        ' event fires last decides the row.
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' Ignored while LlenarCombos is binding. Otherwise a new category resets the page to 1, binds
    ''' the subcategory list for it when its value is a non-empty string, and then loads page 1 with
    ''' the new filters.
    ''' </summary>
    Private Sub cmbCategorias_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategorias.SelectedIndexChanged
        If LlenandoCombos = False Then
            tbPagina.Text = "1"
            If cmbCategorias.SelectedIndex >= 0 Then
                ' SelectedValue is compared as a string at run time; an empty value skips the
                ' subcategory reload, but page 1 is still requested below.
                If cmbCategorias.SelectedValue > "" Then
                    Call ConsultarSubCategorias()
                End If
            End If
            Call AccionTeclaInicio()
        End If
    End Sub
    Private Sub cmbSubCategorias_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSubCategorias.SelectedValueChanged
        ' Loads page 1 whenever a non-empty subcategory value is chosen. This handler doesn't
        ' check LlenandoCombos, and the Try discards any value that can't be compared with a
        ' string.
        If cmbSubCategorias.SelectedIndex >= 0 Then
            Try
                If cmbSubCategorias.SelectedValue > "" Then
                    Call AccionTeclaInicio()
                End If
            Catch ex As InvalidCastException
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub tbActualizar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbActualizar.TextChanged
        ' tbActualizar is hidden and disabled, so only code changes its text; writing "A" into it
        ' reloads the current page. Clearing it afterwards fires this handler again with empty
        ' text, which does nothing, so the same signal can be sent again.
        If tbActualizar.Text.Trim = "A" Then
            Call AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub
    Private Sub tbBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBuscar.TextChanged
        ' Filters on every keystroke, and only among the rows already loaded for the current page.
        Call FiltrarGrid()
    End Sub
    ''' <summary>
    ''' Clears both combos, then binds the categories with Descripcion shown and Categoria as the
    ''' value. The table is only created when the reader has rows, so an empty result leaves the
    ''' combo unbound and InicializarCombos then disables it.
    ''' </summary>
    Private Sub ConsultarCategorias()
        Dim CategoriaReader As OleDbDataReader = Nothing
        Dim DScategorias As New DataSet
        cmbCategorias.DataSource = Nothing
        cmbCategorias.Items.Clear()
        cmbSubCategorias.DataSource = Nothing
        cmbSubCategorias.Items.Clear()
        ' Argument order here is database then server, while PaginarProductosYServicios takes the
        ' server first.
        CategoriaReader = oConsCategorias.ConsultaCategoriasPYSPorDescripcion(pBDD, pSRV)
        Try
            If CategoriaReader.HasRows Then
                DScategorias.Tables.Add("CAT")
                DScategorias.Tables("CAT").Load(CategoriaReader)
            End If
        Finally
            CategoriaReader.Close()
        End Try
        If DScategorias.Tables.Contains("CAT") Then
            If DScategorias.Tables("CAT").Rows.Count > 0 Then
                cmbCategorias.DataSource = DScategorias.Tables("CAT")
                cmbCategorias.DisplayMember = "Descripcion"
                cmbCategorias.ValueMember = "Categoria"
            End If
        End If
    End Sub
    'Procedimiento utilizado para filtrar las subcategorias que corresponden a una categoria
    Private Sub ConsultarSubCategorias()
        ' The list depends on the category selected at call time, so this must run after
        ' cmbCategorias is bound; with nothing selected the combo is just left cleared.
        Dim SubCategoriaReader As OleDbDataReader = Nothing
        Dim DSSubCategorias As New DataSet
        Dim lnCategoria As Object = Nothing
        cmbSubCategorias.DataSource = Nothing
        cmbSubCategorias.Items.Clear()
        If cmbCategorias.SelectedIndex >= 0 Then
            lnCategoria = cmbCategorias.SelectedValue
            SubCategoriaReader = oConsCategorias.ConsultaSubCategoriasPYSPorCategoria(pBDD, pSRV, lnCategoria)
            ' No rows means no SCAT table, so neither branch below runs and the combo stays
            ' cleared with its Enabled state unchanged.
            Try
                If SubCategoriaReader.HasRows Then
                    DSSubCategorias.Tables.Add("SCAT")
                    DSSubCategorias.Tables("SCAT").Load(SubCategoriaReader)
                End If
            Finally
                SubCategoriaReader.Close()
            End Try
            If DSSubCategorias.Tables.Contains("SCAT") Then
                If DSSubCategorias.Tables("SCAT").Rows.Count > 0 Then
                    cmbSubCategorias.DataSource = DSSubCategorias.Tables("SCAT")
                    cmbSubCategorias.DisplayMember = "Descripcion"
                    cmbSubCategorias.ValueMember = "SubCategoria"
                    cmbSubCategorias.Enabled = True
                Else
                    cmbSubCategorias.DataSource = Nothing
                    cmbSubCategorias.Items.Clear()
                    cmbSubCategorias.Enabled = False
                End If
            End If
        End If
    End Sub
    'Procedimiento para filtrar una busqueda de manera rapida
    Private Sub FiltrarGrid()
        ' Hides each row whose Descripcion cell doesn't contain the trimmed search text, using a
        ' case-sensitive match: typing TOR keeps MOTOR and hides BOMBA. Empty text shows every row
        ' again.
        If tbBuscar.Text.Trim > "" Then
            ' Hiding the grid during the loop avoids a repaint for each row that changes.
            dgvPYS.Visible = False
            For i As Integer = 0 To dgvPYS.Rows.Count - 1
                Try
                    ' Contains is resolved at run time on the cell value; a cell with no value
                    ' throws, and the Catch leaves that row as it was.
                    If dgvPYS.Item(1, i).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvPYS.Rows(i).Visible = True
                    Else
                        ' A row that holds the current cell can't be made invisible, so the
                        ' current cell is cleared first.
                        dgvPYS.CurrentCell = Nothing
                        gRenglon = -1
                        dgvPYS.Rows(i).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next
            dgvPYS.Visible = True
            Exit Sub
        End If
        For i As Integer = 0 To dgvPYS.Rows.Count - 1
            Try
                dgvPYS.Rows(i).Visible = True
            Catch ex As Exception
            End Try
        Next
        Exit Sub
    End Sub
    'Procedimiento para inicializar los combos
    Private Sub InicializarCombos()
        ' Selects the first item of each filled combo and disables a combo with no items, so an
        ' empty list can't be opened.
        If cmbCategorias.Items.Count > 0 Then
            cmbCategorias.SelectedIndex = 0
            cmbCategorias.Enabled = True
        Else
            cmbCategorias.Enabled = False
        End If
        If cmbSubCategorias.Items.Count > 0 Then
            cmbSubCategorias.SelectedIndex = 0
            cmbSubCategorias.Enabled = True
        Else
            cmbSubCategorias.Enabled = False
        End If
    End Sub
    'Procedimiento que llena las categorias y subcategorias
    Private Sub LlenarCombos()
        ' The flag stays set across both lookups, so selecting the first category during binding
        ' doesn't start a second subcategory query and a page load. It is cleared before
        ' InicializarCombos runs.
        LlenandoCombos = True
        Call ConsultarCategorias()
        Call ConsultarSubCategorias()
        LlenandoCombos = False
        Exit Sub
    End Sub
    'Procedimiento para llenar el "Grid del resultado"
    Private Sub LlenarGridPYS(ByVal DS As DataSet)
        ' Expects a PYS table, which every caller checks for first. Each data row adds a blank
        ' grid row, and its cells are filled by the cat_ positions, with the text columns trimmed.
        ' FechaActualizacion is stored as the raw value rather than text, so the grid formats it.
        Dim renglon(cat_Columnas) As String
        For Each RenglonR As DataRow In DS.Tables("PYS").Rows
            With dgvPYS
                dgvPYS.Rows.Add(renglon)
                .Item(cat_Codigo, dgvPYS.Rows.Count - 1).Value = RenglonR.Item("Codigo").ToString.Trim()
                .Item(cat_Descripcion, dgvPYS.Rows.Count - 1).Value = RenglonR.Item("Descripcion").ToString.Trim()
                .Item(cat_Categoria, dgvPYS.Rows.Count - 1).Value = RenglonR.Item("Categoria").ToString.Trim()
                .Item(cat_SubCategoria, dgvPYS.Rows.Count - 1).Value = RenglonR.Item("SubCategoria").ToString.Trim()
                .Item(cat_Usuario, dgvPYS.Rows.Count - 1).Value = RenglonR.Item("Usuario").ToString.Trim()
                .Item(cat_FechaActualizacion, dgvPYS.Rows.Count - 1).Value = RenglonR.Item("FechaActualizacion")
            End With
        Next
    End Sub
    ' --- Procedimientos para Navegar por el Grid
    Private Sub AccionPaginaEspecifica()
        ' Loads again the page typed in tbPagina (1 when it isn't numeric); used after a dialog
        ' closes and when tbActualizar signals.
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the blocking query.
        Application.DoEvents()
        Dim DataSet As DataSet = New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lnCategoria As Object = Nothing
        Dim lnSubCategoria As Object = Nothing
        Dim lcBusca As Object = Nothing
        If IsNumeric(tbPagina.Text) = True Then
            lPagina = CInt(tbPagina.Text.Trim)
        End If
        dgvPYS.DataSource = Nothing
        dgvPYS.Rows.Clear()
        lnCategoria = cmbCategorias.SelectedValue
        lnSubCategoria = cmbSubCategorias.SelectedValue
        lcBusca = tbBuscar.Text.Trim
        ' lPaginas goes in as 0, and whatever it holds after the call is shown in tbPaginas.
        DataSet = oMantPYS.PaginarProductosYServicios(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lnCategoria, lnSubCategoria, lcBusca)
        If DataSet.Tables.Contains("PYS") = True Then
            If DataSet.Tables("PYS").Rows.Count > 0 Then
                Call LlenarGridPYS(DataSet)
                dgvPYS.AutoResizeColumns()
            Else
                ' When the page comes back with no rows, tbPagina shows 0 next to the returned
                ' count.
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    'Procedimiento que sirve para ir hasta la primer pagina del Grid
    Private Sub AccionTeclaInicio()
        ' Always requests page 1 whatever tbPagina holds; the filters come from the combos and the
        ' trimmed search box at call time.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim DataSet As DataSet = New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lnCategoria As Object = Nothing
        Dim lnSubCategoria As Object = Nothing
        Dim lcBusca As Object = Nothing
        dgvPYS.DataSource = Nothing
        dgvPYS.Rows.Clear()
        lnCategoria = cmbCategorias.SelectedValue
        lnSubCategoria = cmbSubCategorias.SelectedValue
        lcBusca = tbBuscar.Text.Trim
        DataSet = oMantPYS.PaginarProductosYServicios(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lnCategoria, lnSubCategoria, lcBusca)
        If DataSet.Tables.Contains("PYS") = True Then
            If DataSet.Tables("PYS").Rows.Count > 0 Then
                Call LlenarGridPYS(DataSet)
                dgvPYS.AutoResizeColumns()
            Else
                ' No rows, for instance a search with no matches, shows page 0 of the returned
                ' count.
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    'Procedimiento que sirve para ir hasta la última pagina del Grid
    Private Sub AccionTeclaFin()
        ' Takes the page count shown in tbPaginas as the target page, so with 3 of 7 on screen it
        ' requests page 7.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim DataSet As DataSet = New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lnCategoria As Object = Nothing
        Dim lnSubCategoria As Object = Nothing
        Dim lcBusca As Object = Nothing
        If IsNumeric(tbPaginas.Text) = True Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If
        ' Clamps the page to the page count; CInt needs tbPaginas to hold a number at this point.
        If IsNumeric(tbPaginas.Text) AndAlso lPagina > CInt(tbPaginas.Text.Trim) Then
            lPagina = CInt(tbPaginas.Text.Trim)
        End If
        dgvPYS.DataSource = Nothing
        dgvPYS.Rows.Clear()
        lnCategoria = cmbCategorias.SelectedValue
        lnSubCategoria = cmbSubCategorias.SelectedValue
        lcBusca = tbBuscar.Text.Trim
        DataSet = oMantPYS.PaginarProductosYServicios(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lnCategoria, lnSubCategoria, lcBusca)
        If DataSet.Tables.Contains("PYS") = True Then
            If DataSet.Tables("PYS").Rows.Count > 0 Then
                Call LlenarGridPYS(DataSet)
                dgvPYS.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    'Procedimiento que atiende la Acción al presionar la flecha IZQUIERDA, PAGEUP o el botón "ATRAS"
    Private Sub AccionFlechaIzquierda()
        ' Steps back one page from tbPagina and never below 1: page 3 requests 2, and page 1
        ' requests 1 again.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim DataSet As DataSet = New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lnCategoria As Object = Nothing
        Dim lnSubCategoria As Object = Nothing
        Dim lcBusca As Object = Nothing
        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina -= 1
        If lPagina < 1 Then
            lPagina = 1
        End If
        dgvPYS.DataSource = Nothing
        dgvPYS.Rows.Clear()
        lnCategoria = cmbCategorias.SelectedValue
        lnSubCategoria = cmbSubCategorias.SelectedValue
        lcBusca = tbBuscar.Text.Trim
        DataSet = oMantPYS.PaginarProductosYServicios(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lnCategoria, lnSubCategoria, lcBusca)
        If DataSet.Tables.Contains("PYS") = True Then
            If DataSet.Tables("PYS").Rows.Count > 0 Then
                Call LlenarGridPYS(DataSet)
                dgvPYS.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    'Procedimiento que atiende la Acción al presionar la flecha DERECHA, PAGEDOWN o el botón "ADELANTE"
    Private Sub AccionFlechaDerecha()
        ' Steps forward one page, capped at the count in tbPaginas: 4 of 5 requests 5, and 5 of 5
        ' stays at 5.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim DataSet As DataSet = New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lnCategoria As Object = Nothing
        Dim lnSubCategoria As Object = Nothing
        Dim lcBusca As Object = Nothing
        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina += 1
        If IsNumeric(tbPaginas.Text) = True Then
            ' The parsed count is only used for the cap before lPaginas goes to the paging call.
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If
        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If
        dgvPYS.DataSource = Nothing
        dgvPYS.Rows.Clear()
        lnCategoria = cmbCategorias.SelectedValue
        lnSubCategoria = cmbSubCategorias.SelectedValue
        lcBusca = tbBuscar.Text.Trim
        DataSet = oMantPYS.PaginarProductosYServicios(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lnCategoria, lnSubCategoria, lcBusca)
        If DataSet.Tables.Contains("PYS") = True Then
            If DataSet.Tables("PYS").Rows.Count > 0 Then
                Call LlenarGridPYS(DataSet)
                dgvPYS.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    'Procedimiento para la acción de la tecla intro
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
        Exit Sub
    End Sub
    'Procedimiento que muestra la pagina 1 despues de presionar el boton buscar
    Private Sub BuscarInformacion()
        ' Requests page 1 with the search text passed to the paging call, so results aren't
        ' limited to the loaded page as they are in FiltrarGrid.
        tbPagina.Text = "1"
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Call AccionTeclaInicio()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    'Procedimiento que manda abrir la mini forma para agregar productos y/ò servicios nuevos
    Private Sub ClickEnBotonNuevo()
        ' Opens the dialog with an empty Codigo, the category and subcategory preset from the
        ' combos, and ProcesoDeOperacion 2. ShowDialog blocks until the dialog closes, and then
        ' the current page is loaded again.
        Dim frmPYS As New frmProductoOServicio
        With frmPYS.UcProductoOServicio1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .Usuario = pUsuario
            .Codigo = ""
            .Categoria = cmbCategorias.SelectedValue
            .SubCategoria = cmbSubCategorias.SelectedValue
            .ProcesoDeOperacion = 2
            .InicializarControl()
        End With
        frmPYS.StartPosition = FormStartPosition.CenterScreen
        frmPYS.WindowState = FormWindowState.Normal
        ' The control's Tag is handed on unchanged to the dialog.
        frmPYS.Tag = Me.Tag
        frmPYS.ShowDialog(Me)
        frmPYS.Dispose()
        Call AccionPaginaEspecifica()
    End Sub
    'Procedimiento que manda abrir la mini forma para modificar productos y/ò servicios que ya estan registrados
    Private Sub ClickEnBotonModificar()
        ' Needs a loaded grid and a row index of 0 or more. The code in column 0 of that row goes
        ' to the dialog with ProcesoDeOperacion 3, and the page is loaded again after it closes.
        ' With an empty grid nothing opens.
        Dim lnCodigo As Object = Nothing
        If dgvPYS.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lnCodigo = dgvPYS.Item(0, gRenglon).Value
                Dim frmPYS As New frmProductoOServicio
                With frmPYS.UcProductoOServicio1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .Usuario = pUsuario
                    .Codigo = lnCodigo
                    .ProcesoDeOperacion = 3
                    .InicializarControl()
                End With
                frmPYS.WindowState = FormWindowState.Normal
                frmPYS.StartPosition = FormStartPosition.CenterScreen
                frmPYS.Tag = Me.Tag
                frmPYS.ShowDialog(Me)
                frmPYS.Dispose()
                Call AccionPaginaEspecifica()
            End If
        End If
    End Sub
    'Procedimiento que manda abrir la mini forma para consultar productos y/ò servicios que ya estan registrados
    Private Sub ClickEnBotonConsultar()
        ' Same sequence as the modify path, passing ProcesoDeOperacion 8; the page is still loaded
        ' again afterwards.
        Dim lnCodigo As Object = Nothing
        If dgvPYS.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lnCodigo = dgvPYS.Item(0, gRenglon).Value
                Dim frmPYS As New frmProductoOServicio
                With frmPYS.UcProductoOServicio1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .Usuario = pUsuario
                    .Codigo = lnCodigo
                    .ProcesoDeOperacion = 8
                    .InicializarControl()
                End With
                frmPYS.WindowState = FormWindowState.Normal
                frmPYS.StartPosition = FormStartPosition.CenterScreen
                frmPYS.Tag = Me.Tag
                frmPYS.ShowDialog(Me)
                frmPYS.Dispose()
                Call AccionPaginaEspecifica()
            End If
        End If
    End Sub
    'Procedimiento que manda abrir la mini forma para borrar productos y/ò servicios que ya estan registrados
    Private Sub ClickEnBotonBorrar()
        ' Same sequence, passing ProcesoDeOperacion 4; loading the page again afterwards rereads
        ' the rows from the database.
        Dim lnCodigo As Object = Nothing
        If dgvPYS.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lnCodigo = dgvPYS.Item(0, gRenglon).Value
                Dim frmPYS As New frmProductoOServicio
                With frmPYS.UcProductoOServicio1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .Usuario = pUsuario
                    .Codigo = lnCodigo
                    .ProcesoDeOperacion = 4
                    .InicializarControl()
                End With
                frmPYS.WindowState = FormWindowState.Normal
                frmPYS.StartPosition = FormStartPosition.CenterScreen
                frmPYS.Tag = Me.Tag
                frmPYS.ShowDialog(Me)
                frmPYS.Dispose()
                Call AccionPaginaEspecifica()
            End If
        End If
    End Sub
End Class
