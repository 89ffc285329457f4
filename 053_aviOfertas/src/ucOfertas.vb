''' <summary>
''' Lists a store's offers in a grid, 50 rows per page, fetched through
''' clsMantOfertas.PaginarOfertas with a filter built from the department, family and brand combos
''' and the search box. The host sets the write-only properties, then calls InicializarControl to
''' bind the combos before the control loads. Load then restores the remembered filters and shows
''' page 1. The paging buttons share the page and page-count text boxes as their only page state.
''' The New, Modify, View and Delete buttons open frmOfertaPorcentual as a modal dialog built from
''' the selected grid row, and reload the current page when it closes.
''' </summary>
Public Class ucOfertas
    Dim pCargando As Boolean = True
    Dim Tabla As String = "vw_OfertasCompleto"
    Dim pSRV As String = Nothing
    Dim pBDD As String = Nothing
    ''' <summary>
    ''' Catalog DataSet supplied by the host; CargarCombos and CargarFamilias read its tables "DEP",
    ''' "MAR" and "FAM".
    ''' </summary>
    Dim pDGyCP As New DataSet
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pMostrarBotones As String = Nothing

    Dim pNombreDeUsuario As String = Nothing

    ''' <summary>
    ''' Index of the grid row last entered or double-clicked. It is -1 when a header cell raises the
    ''' event, and the row-based actions then do nothing.
    ''' </summary>
    Dim gRenglon As Integer = 0
    Dim gColumna As Integer = 0
    Dim lPagina As Integer = 1
    ''' <summary>
    ''' Page size passed to every PaginarOfertas call.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50

    Dim pBotonNuevo As Boolean = False
    Dim pBotonModifica As Boolean = False
    Dim pBotonConsulta As Boolean = False
    Dim pBotonBorra As Boolean = False

    ''' <summary>
    ''' Single data-access object that every query and the product reset go through.
    ''' </summary>
    Dim oMantOfertas As New clsALVIVIO.clsMantOfertas

    Public WriteOnly Property SRV As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BDD As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As System.Data.DataSet
        Set(ByVal value As System.Data.DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property MostrarBotones As String
        Set(ByVal value As String)
            pMostrarBotones = value
            ' Reads a permission string one character per button; each character goes through
            ' CBool, so "101" enables New and Delete and disables Modify. A blank string disables
            ' all three. The flags are only applied to the buttons in Load.
            If pMostrarBotones.ToString.Trim.Length > 0 Then
                pBotonNuevo = CBool(Mid(pMostrarBotones, 1, 1))
                pBotonModifica = CBool(Mid(pMostrarBotones, 2, 1))
                pBotonBorra = CBool(Mid(pMostrarBotones, 3, 1))
            Else
                pBotonNuevo = False
                pBotonModifica = False
                pBotonBorra = False
            End If

        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' A double-click opens the clicked row read-only. Header cells give RowIndex -1, which
    ''' ClickEnBotonConsultar ignores.
    ''' </summary>
    Private Sub dgvOfertas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOfertas.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex

        ClickEnBotonConsultar()
    End Sub
    ''' <summary>
    ''' Keeps gRenglon on the current row so the bottom buttons act on the row under the cursor, not
    ''' just the one that was clicked.
    ''' </summary>
    Private Sub dgvOfertas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOfertas.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    Private Sub chbFechaDeImpacto_CheckedChanged(sender As Object, e As EventArgs) Handles chbFechaDeImpacto.CheckedChanged

        ' The picker can be edited only while the box is checked. The caption mirrors the state
        ' because CargarSettings sets this box when it restores settings.
        If chbFechaDeImpacto.Checked Then
            chbFechaDeImpacto.Text = "Si"
            dtpFechaInicia.Enabled = True
        Else
            chbFechaDeImpacto.Text = "No"
            dtpFechaInicia.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Saves the filters before querying, so a search always leaves the settings matching what is
    ''' on screen, then reloads from page 1.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        GrabarSettings()
        BuscarInformacion()
    End Sub
    Private Sub btnLimpiarOfertas_Click(sender As Object, e As EventArgs) Handles btnLimpiarOfertas.Click
        ' Reestablecer Productos Ya ofertados
        Dim lResultado As DialogResult
        ' The default button is No, so pressing Enter cancels this reset of every offered product
        ' in the store.
        lResultado = MsgBox("Todos los productos con oferta serán reestablecidos a [Sin Oferta]. Los registros de historia aun mantendran la informacón correspondiente. Desea continuar?", _
                            MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "REESTABLECER PRODUCTOS A [SIN OFERTA]")

        If lResultado <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim odrReader As OleDb.OleDbDataReader = Nothing

        ' The reset runs for the store in pAlmacen only, whatever filters are selected.
        odrReader = oMantOfertas.ReestablecerProductosOfertados(pBDD, pSRV, pAlmacen)

        ' Only the first row's "Resultado" is checked. "NOK" shows the error message, any other
        ' value shows the success message, and no rows at all shows nothing.
        If odrReader.HasRows Then
            odrReader.Read()
            If odrReader("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al reestablecer productos ofertados. Notifique a su Administrador de sistemas.", MsgBoxStyle.Exclamation, "REESTABLECER PRODUCTOS A [SIN OFERTA]")
                odrReader.Close()
                Exit Sub
            End If
            MsgBox("Proceso terminado.", MsgBoxStyle.Information, "PROCESO TERMINADO")
        End If
        odrReader.Close()
    End Sub
   
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim lVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        lVideoTutorial.Video = "https://www.youtube.com/watch?v=5f2-ie_4l20"
        lVideoTutorial.VideoTutorial()
    End Sub
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub
    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub
    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub
    ''' <summary>
    ''' Disables the button and shows the wait cursor for as long as the modal editor is open.
    ''' DoEvents repaints both changes before the blocking call starts, and again after they are
    ''' undone.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        btnNuevo.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonNuevo()
        btnNuevo.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        btnModificar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonModificar()
        btnModificar.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        btnConsultar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonConsultar()
        btnConsultar.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        btnBorrar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonBorrar()
        btnBorrar.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Families depend on the department, so clearing the department clears the family too.
    ''' Clearing only the family leaves the department as it is.
    ''' </summary>
    Private Sub btnBorrarDepartamento_Click(sender As Object, e As EventArgs) Handles btnBorrarDepartamento.Click
        cmbDepartamento.SelectedIndex = -1
        cmbFamilia.SelectedIndex = -1
    End Sub
    Private Sub btnBorrarFamilia_Click(sender As Object, e As EventArgs) Handles btnBorrarFamilia.Click
        cmbFamilia.SelectedIndex = -1
    End Sub
    Private Sub btnBorrarMarca_Click(sender As Object, e As EventArgs) Handles btnBorrarMarca.Click
        cmbMarca.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Saves the filters once more when the control is disposed. Any error is swallowed so disposal
    ''' never fails because of it.
    ''' </summary>
    Private Sub ucOfertas_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try
            GrabarSettings()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' CargarSettings runs first so the query below already uses the restored filters. It needs
    ''' InicializarControl to have bound the combos beforehand, or the saved values have no items to
    ''' match. Any error in the rest of the load is ignored.
    ''' </summary>
    Private Sub ucOfertas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarSettings()
        Try
            tbPagina.Text = "1"     ' Piden que al entrar, siempre se cargue por lote de 50 de la primer pagina                                            

            ' Applies the flags parsed by MostrarBotones. The View button is left enabled in every
            ' case.
            btnNuevo.Enabled = pBotonNuevo
            btnModificar.Enabled = pBotonModifica
            btnBorrar.Enabled = pBotonBorra

            AccionTeclaInicio()

            tbBuscar.Text = ""
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Refills the family list whenever a department is chosen, including when CargarSettings
    ''' restores one. Clearing the selection leaves the old family list in place.
    ''' </summary>
    Private Sub cmbDepartamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDepartamento.SelectedIndexChanged

        Dim drwView As DataRowView = TryCast(cmbDepartamento.SelectedItem, DataRowView)
        Dim Dep As Object = Nothing

        If Not drwView Is Nothing Then
            ' Takes the first column of the selected department row as the department key. It
            ' arrives here as text and is converted to Integer when passed to CargarFamilias.
            Dep = drwView.Row.Item(0).ToString
        End If

        If Not IsNothing(Dep) Then
            CargarFamilias(Dep)
        End If
    End Sub
    ''' <summary>
    ''' Builds a separate table of only the families in one department and binds it to the family
    ''' combo.
    ''' </summary>
    Private Sub CargarFamilias(ByVal Departamento As Integer)

        Dim lDsFamilias As New DataSet
        Dim lFamilias As DataTable = Nothing
        ' A store without families has no FAM table (DSDatosGeneralesYCombosDeProductos adds a
        ' table only when it has rows).
        If Not pDGyCP.Tables.Contains("FAM") Then Exit Sub
        ' Clone copies only the columns, so the new table starts empty and ImportRow adds the
        ' matching rows.
        lFamilias = pDGyCP.Tables("FAM").Clone

        ' For department 3 the filter text is "Departamento=3".
        Dim dr() As DataRow = pDGyCP.Tables("FAM").Select("Departamento=" & Departamento)
        For Each drFam As DataRow In dr
            lFamilias.ImportRow(drFam)
        Next

        cmbFamilia.DataSource = lFamilias
        cmbFamilia.DisplayMember = "Descripcion"
        cmbFamilia.ValueMember = "Familia"

    End Sub
    Private Sub dgvOfertas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOfertas.RowEnter
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' Must be called after SRV, BDD, DGyCP and AlmacenNombre are set and before the control is
    ''' shown, because Load restores the filters into the combos bound here.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre
        pCargando = True
        CargarCombos()
        pCargando = False

    End Sub
    ''' <summary>
    ''' A combo is bound only when its table exists and has rows. Otherwise it stays empty and
    ''' contributes no filter to the query.
    ''' </summary>
    Private Sub CargarCombos()
        If pDGyCP.Tables.Contains("DEP") AndAlso pDGyCP.Tables("DEP").Rows.Count > 0 Then
            cmbDepartamento.DataSource = pDGyCP.Tables("DEP")
            cmbDepartamento.DisplayMember = "Descripcion"
            cmbDepartamento.ValueMember = "Departamento"
        End If

        If pDGyCP.Tables.Contains("MAR") AndAlso pDGyCP.Tables("MAR").Rows.Count > 0 Then
            cmbMarca.DataSource = pDGyCP.Tables("MAR")
            cmbMarca.DisplayMember = "Descripcion"
            cmbMarca.ValueMember = "Marca"
        End If

    End Sub
    ''' <summary>
    ''' Restores the filters from the Visual Basic per-user settings store, under application "AVI7"
    ''' and section "OFE". A missing key returns the default -1, which means no selection.
    ''' </summary>
    Private Sub CargarSettings()
        Dim AppModulo As String = "AVI7"
        Dim SectionModulo As String = "OFE"

        Dim lDepartamento As Object = Nothing
        Dim lFamilia As Object = Nothing
        Dim lMarca As Object = Nothing

        Dim lUsarFechaDeImpacto As Boolean = False
        Dim lFechaDeImpacto As Object = Nothing
        ' Cargarlos
        lDepartamento = GetSetting(AppModulo, SectionModulo, "DEP", -1)
        lFamilia = GetSetting(AppModulo, SectionModulo, "FAM", -1)
        lMarca = GetSetting(AppModulo, SectionModulo, "MAR", -1)
        ' The flag was saved as "True" or "False" and is converted back to Boolean here; when it
        ' is missing, the default 0 gives False.
        lUsarFechaDeImpacto = GetSetting(AppModulo, SectionModulo, "UFI", 0)
        lFechaDeImpacto = GetSetting(AppModulo, SectionModulo, "FDI", "")

        Try
            ' Setting the department raises SelectedIndexChanged, which loads that department's
            ' families. That is why the department must be restored before the family. If it
            ' fails, the first department is selected, or none when the list is empty.
            If IsNumeric(lDepartamento) Then
                If lDepartamento >= 0 Then
                    cmbDepartamento.SelectedValue = lDepartamento
                Else
                    cmbDepartamento.SelectedIndex = -1
                End If
            End If
        Catch ex As Exception
            If cmbDepartamento.Items.Count > 0 Then
                cmbDepartamento.SelectedIndex = 0
            Else
                cmbDepartamento.SelectedIndex = -1
            End If
        End Try

        Try
            If IsNumeric(lFamilia) Then
                If lFamilia >= 0 Then
                    cmbFamilia.SelectedValue = lFamilia
                Else
                    cmbFamilia.SelectedValue = -1
                End If
            End If
        Catch ex As Exception
            If cmbFamilia.Items.Count > 0 Then
                cmbFamilia.SelectedIndex = 0
            Else
                cmbFamilia.SelectedIndex = -1
            End If
        End Try

        Try
            If IsNumeric(lMarca) Then
                If lMarca >= 0 Then
                    cmbMarca.SelectedValue = lMarca
                Else
                    cmbMarca.SelectedIndex = -1
                End If
            End If
        Catch ex As Exception
            If cmbMarca.Items.Count > 0 Then
                cmbMarca.SelectedIndex = 0
            Else
                cmbMarca.SelectedIndex = -1
            End If
        End Try

        ' Checking the box raises CheckedChanged, which enables the picker. The saved date is used
        ' only if it still parses, otherwise the picker keeps its current value.
        If lUsarFechaDeImpacto Then
            chbFechaDeImpacto.CheckState = CheckState.Checked
            If IsDate(lFechaDeImpacto) Then
                dtpFechaInicia.Value = CDate(lFechaDeImpacto)
            End If
        Else
            chbFechaDeImpacto.CheckState = CheckState.Unchecked
            ' With the flag off, the picker goes back to the current date.
            dtpFechaInicia.Value = Now
        End If

    End Sub
    ''' <summary>
    ''' Writes the current filters to the same keys CargarSettings reads, using -1 for any combo
    ''' with nothing selected.
    ''' </summary>
    Private Sub GrabarSettings()
        Dim AppModulo As String = "AVI7"
        Dim SectionModulo As String = "OFE"

        Dim lDepartamento As Object = -1
        Dim lFamilia As Object = -1
        Dim lMarca As Object = -1

        Dim lUsarFechaDeImpacto As Boolean = False
        Dim lFechaDeImpacto As Object = ""

        If cmbDepartamento.SelectedIndex >= 0 Then
            lDepartamento = cmbDepartamento.SelectedValue
        End If
        If cmbFamilia.SelectedIndex >= 0 Then
            lFamilia = cmbFamilia.SelectedValue
        End If
        If cmbMarca.SelectedIndex >= 0 Then
            lMarca = cmbMarca.SelectedValue
        End If

        lUsarFechaDeImpacto = chbFechaDeImpacto.Checked

        If lUsarFechaDeImpacto Then
            ' The date is stored as yyyy-MM-dd, which IsDate accepts when it is loaded again.
            lFechaDeImpacto = Format(dtpFechaInicia.Value, "yyyy-MM-dd")
        Else
            lFechaDeImpacto = ""
        End If

        SaveSetting(AppModulo, SectionModulo, "DEP", lDepartamento)
        SaveSetting(AppModulo, SectionModulo, "FAM", lFamilia)
        SaveSetting(AppModulo, SectionModulo, "MAR", lMarca)
        SaveSetting(AppModulo, SectionModulo, "UFI", lUsarFechaDeImpacto)
        SaveSetting(AppModulo, SectionModulo, "FDI", lFechaDeImpacto)

    End Sub
    ''' <summary>
    ''' Resets the page box and loads page 1 with the current filters, so a new search never opens
    ''' on a page past the end of the new results.
    ''' </summary>
    Private Sub BuscarInformacion()

        tbPagina.Text = "1"     ' Piden que al entrar, siempre se cargue por lote de 50 de la primer pagina

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        AccionTeclaInicio()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Opens the editor for a new offer with id 0, pre-filled with the filters currently selected,
    ''' then reloads the current page.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()

        Dim lIdOferta As Integer = 0

        Dim lAlmacen As Integer = pAlmacen
        Dim lAlmacenNombre As String = pAlmacenNombre

        ' A combo with nothing selected gives Nothing, which converts to 0 here.
        Dim lDepartamento As Integer = cmbDepartamento.SelectedValue
        Dim lDepartamentoDescripcion As String = cmbDepartamento.Text.ToString.Trim
        Dim lFamilia As Integer = cmbFamilia.SelectedValue
        Dim lFamiliaDescripcion As String = cmbFamilia.Text.ToString.Trim
        Dim lMarca As Integer = cmbMarca.SelectedValue
        Dim lMarcaDescripcion As String = cmbMarca.Text.ToString.Trim

        Dim oOferta As New frmOfertaPorcentual

        oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 2
        oOferta.UcOfertaPorcentual1.IdOferta = lIdOferta
        oOferta.UcOfertaPorcentual1.SRV = pSRV
        oOferta.UcOfertaPorcentual1.BDD = pBDD

        oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 2
        oOferta.UcOfertaPorcentual1.Usuario = pNombreDeUsuario

        oOferta.UcOfertaPorcentual1.Almacen = pAlmacen
        oOferta.UcOfertaPorcentual1.AlmacenNombre = pAlmacenNombre


        oOferta.UcOfertaPorcentual1.Departamento = lDepartamento
        oOferta.UcOfertaPorcentual1.DepartamentoDescripcion = lDepartamentoDescripcion
        oOferta.UcOfertaPorcentual1.Familia = lFamilia
        oOferta.UcOfertaPorcentual1.FamiliaDescripcion = lFamiliaDescripcion
        oOferta.UcOfertaPorcentual1.Marca = lMarca
        oOferta.UcOfertaPorcentual1.MarcaDescripcion = lMarcaDescripcion

        oOferta.UcOfertaPorcentual1.InicializarFormulario()
        oOferta.StartPosition = FormStartPosition.CenterScreen
        oOferta.WindowState = FormWindowState.Normal
        ' ShowDialog blocks until the editor closes, so the grid reload below sees any changes
        ' saved in it.
        oOferta.ShowDialog(Me)
        oOferta.Dispose()

        'Actualiza los datos en el grid
        AccionPaginaEspecifica()

    End Sub
    ''' <summary>
    ''' Opens the editor on the selected row's offer so it can be changed. It does nothing when the
    ''' grid is empty or no row is current.
    ''' </summary>
    Private Sub ClickEnBotonModificar()

        Dim lIdOferta As Object = ""

        Dim lDepartamento As Integer = 0
        Dim lDepartamentoDescripcion As String = Nothing
        Dim lFamilia As Integer = 0
        Dim lFamiliaDescripcion As String = Nothing
        Dim lMarca As Integer = 0
        Dim lMarcaDescripcion As String = Nothing

        If dgvOfertas.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                ' Grid columns are read by position: 0 is the offer id, 2 and 3 the store, 4 and 5
                ' the department, 6 and 7 the family, 8 and 9 the brand.
                lIdOferta = dgvOfertas(0, gRenglon).Value.ToString.Trim

                Dim lAlmacen As Integer = CInt(dgvOfertas(2, gRenglon).Value)
                Dim lAlmacenNombre As String = dgvOfertas(3, gRenglon).Value.ToString.Trim

                ' A non-numeric key, such as an empty cell, is passed as -1 with an empty
                ' description. The View and Delete paths pass 0 and Nothing instead.
                If IsNumeric(dgvOfertas(4, gRenglon).Value) Then
                    lDepartamento = dgvOfertas(4, gRenglon).Value
                    lDepartamentoDescripcion = dgvOfertas(5, gRenglon).Value.ToString.Trim
                Else
                    lDepartamento = -1
                    lDepartamentoDescripcion = ""
                End If

                If IsNumeric(dgvOfertas(6, gRenglon).Value) Then
                    lFamilia = dgvOfertas(6, gRenglon).Value
                    lFamiliaDescripcion = dgvOfertas(7, gRenglon).Value.ToString.Trim
                Else
                    lFamilia = -1
                    lFamiliaDescripcion = ""
                End If
                If IsNumeric(dgvOfertas(8, gRenglon).Value) Then
                    lMarca = dgvOfertas(8, gRenglon).Value
                    lMarcaDescripcion = dgvOfertas(9, gRenglon).Value.ToString.Trim
                Else
                    lMarca = -1
                    lMarcaDescripcion = ""
                End If

                Dim oOferta As New frmOfertaPorcentual


                oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 3
                oOferta.UcOfertaPorcentual1.IdOferta = CInt(lIdOferta)
                oOferta.UcOfertaPorcentual1.SRV = pSRV
                oOferta.UcOfertaPorcentual1.BDD = pBDD


                oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 3
                oOferta.UcOfertaPorcentual1.Usuario = pNombreDeUsuario

                ' The editor gets the control's own store, not the store read from the row.
                oOferta.UcOfertaPorcentual1.Almacen = pAlmacen
                oOferta.UcOfertaPorcentual1.AlmacenNombre = pAlmacenNombre

                oOferta.UcOfertaPorcentual1.Departamento = lDepartamento
                oOferta.UcOfertaPorcentual1.DepartamentoDescripcion = lDepartamentoDescripcion
                oOferta.UcOfertaPorcentual1.Familia = lFamilia
                oOferta.UcOfertaPorcentual1.FamiliaDescripcion = lFamiliaDescripcion
                oOferta.UcOfertaPorcentual1.Marca = lMarca
                oOferta.UcOfertaPorcentual1.MarcaDescripcion = lMarcaDescripcion

                oOferta.UcOfertaPorcentual1.InicializarFormulario()
                oOferta.StartPosition = FormStartPosition.CenterScreen
                oOferta.WindowState = FormWindowState.Normal
                oOferta.ShowDialog(Me)
                oOferta.Dispose()

                'Actualiza los datos en el grid
                AccionPaginaEspecifica()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same row reading as the Modify path, but with its own operation code. Non-numeric
    ''' department, family or brand cells leave 0 and Nothing as the values passed.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim lIdOferta As Object = ""

        Dim lDepartamento As Integer = 0
        Dim lDepartamentoDescripcion As String = Nothing
        Dim lFamilia As Integer = 0
        Dim lFamiliaDescripcion As String = Nothing
        Dim lMarca As Integer = 0
        Dim lMarcaDescripcion As String = Nothing

        ' An empty grid or a header row (gRenglon -1) opens nothing.
        If dgvOfertas.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lIdOferta = dgvOfertas(0, gRenglon).Value.ToString.Trim

                Dim lAlmacen As Integer = CInt(dgvOfertas(2, gRenglon).Value)
                Dim lAlmacenNombre As String = dgvOfertas(3, gRenglon).Value.ToString.Trim

                If IsNumeric(dgvOfertas(4, gRenglon).Value) Then
                    lDepartamento = dgvOfertas(4, gRenglon).Value
                    lDepartamentoDescripcion = dgvOfertas(5, gRenglon).Value.ToString.Trim
                End If

                If IsNumeric(dgvOfertas(6, gRenglon).Value) Then
                    lFamilia = dgvOfertas(6, gRenglon).Value
                    lFamiliaDescripcion = dgvOfertas(7, gRenglon).Value.ToString.Trim
                End If
                If IsNumeric(dgvOfertas(8, gRenglon).Value) Then
                    lMarca = dgvOfertas(8, gRenglon).Value
                    lMarcaDescripcion = dgvOfertas(9, gRenglon).Value.ToString.Trim
                End If

                Dim oOferta As New frmOfertaPorcentual


                oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 5
                oOferta.UcOfertaPorcentual1.IdOferta = CInt(lIdOferta)
                oOferta.UcOfertaPorcentual1.SRV = pSRV
                oOferta.UcOfertaPorcentual1.BDD = pBDD

                oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 5
                oOferta.UcOfertaPorcentual1.Usuario = pNombreDeUsuario

                oOferta.UcOfertaPorcentual1.Almacen = pAlmacen
                oOferta.UcOfertaPorcentual1.AlmacenNombre = pAlmacenNombre

                oOferta.UcOfertaPorcentual1.Departamento = lDepartamento
                oOferta.UcOfertaPorcentual1.DepartamentoDescripcion = lDepartamentoDescripcion
                oOferta.UcOfertaPorcentual1.Familia = lFamilia
                oOferta.UcOfertaPorcentual1.FamiliaDescripcion = lFamiliaDescripcion
                oOferta.UcOfertaPorcentual1.Marca = lMarca
                oOferta.UcOfertaPorcentual1.MarcaDescripcion = lMarcaDescripcion

                oOferta.UcOfertaPorcentual1.InicializarFormulario()
                oOferta.StartPosition = FormStartPosition.CenterScreen
                oOferta.WindowState = FormWindowState.Normal
                oOferta.ShowDialog(Me)
                oOferta.Dispose()

                'Actualiza los datos en el grid
                AccionPaginaEspecifica()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same row reading as the View path, with its own operation code. The editor is disposed
    ''' explicitly after ShowDialog returns.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim lIdOferta As Object = ""

        Dim lDepartamento As Integer = 0
        Dim lDepartamentoDescripcion As String = Nothing
        Dim lFamilia As Integer = 0
        Dim lFamiliaDescripcion As String = Nothing
        Dim lMarca As Integer = 0
        Dim lMarcaDescripcion As String = Nothing

        If dgvOfertas.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lIdOferta = dgvOfertas(0, gRenglon).Value.ToString.Trim

                Dim lAlmacen As Integer = CInt(dgvOfertas(2, gRenglon).Value)
                Dim lAlmacenNombre As String = dgvOfertas(3, gRenglon).Value.ToString.Trim

                If IsNumeric(dgvOfertas(4, gRenglon).Value) Then
                    lDepartamento = dgvOfertas(4, gRenglon).Value
                    lDepartamentoDescripcion = dgvOfertas(5, gRenglon).Value.ToString.Trim
                End If

                If IsNumeric(dgvOfertas(6, gRenglon).Value) Then
                    lFamilia = dgvOfertas(6, gRenglon).Value
                    lFamiliaDescripcion = dgvOfertas(7, gRenglon).Value.ToString.Trim
                End If
                If IsNumeric(dgvOfertas(8, gRenglon).Value) Then
                    lMarca = dgvOfertas(8, gRenglon).Value
                    lMarcaDescripcion = dgvOfertas(9, gRenglon).Value.ToString.Trim
                End If

                Dim oOferta As New frmOfertaPorcentual


                oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 4
                oOferta.UcOfertaPorcentual1.IdOferta = CInt(lIdOferta)
                oOferta.UcOfertaPorcentual1.SRV = pSRV
                oOferta.UcOfertaPorcentual1.BDD = pBDD

                oOferta.UcOfertaPorcentual1.ProcesoDeOperacion = 4
                oOferta.UcOfertaPorcentual1.Usuario = pNombreDeUsuario

                oOferta.UcOfertaPorcentual1.Almacen = pAlmacen
                oOferta.UcOfertaPorcentual1.AlmacenNombre = pAlmacenNombre

                oOferta.UcOfertaPorcentual1.Departamento = lDepartamento
                oOferta.UcOfertaPorcentual1.DepartamentoDescripcion = lDepartamentoDescripcion
                oOferta.UcOfertaPorcentual1.Familia = lFamilia
                oOferta.UcOfertaPorcentual1.FamiliaDescripcion = lFamiliaDescripcion
                oOferta.UcOfertaPorcentual1.Marca = lMarca
                oOferta.UcOfertaPorcentual1.MarcaDescripcion = lMarcaDescripcion

                oOferta.UcOfertaPorcentual1.InicializarFormulario()
                oOferta.StartPosition = FormStartPosition.CenterScreen
                oOferta.WindowState = FormWindowState.Normal
                oOferta.ShowDialog(Me)
                oOferta.Dispose()

                'Actualiza los datos en el grid
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the page number typed in tbPagina with the current filters; a non-numeric entry is
    ''' sent as page 0. It is used after the editor closes so the user stays on the same page.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lDataSet As New DataSet     ' Para obtener el dataset de la consulta

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0 ' Output unicamente

        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        ' The trimmed text is converted to Integer implicitly, so only text that passes IsNumeric
        ' reaches that conversion.
        If IsNumeric(tbPagina.Text) Then
            lPagina = tbPagina.Text.Trim()
        End If

        ArmaCamposParaConsulta(lCondiciones, lOrdenadoPor)


        ' The page number and page count shown afterwards are whatever this call leaves in lPagina
        ' and lPaginas.
        lDataSet = oMantOfertas.PaginarOfertas(pBDD, pSRV, lTamañoDePagina, lPagina, lPaginas, lCondiciones, lOrdenadoPor)

        ' The DataSource is cleared first because Rows.Clear is not allowed while the grid is
        ' data-bound. When no "Ofertas" rows come back, the grid stays empty.
        dgvOfertas.DataSource = Nothing
        dgvOfertas.Rows.Clear()

        If lDataSet.Tables.Contains("Ofertas") AndAlso lDataSet.Tables("Ofertas").Rows.Count > 0 Then
            dgvOfertas.DataSource = lDataSet.Tables("Ofertas")
            dgvOfertas.AutoResizeColumns()
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Loads page 1 with the current filters. Load and BuscarInformacion both rely on it.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lDataSet As New DataSet     ' Para obtener el dataset de la consulta

        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0 ' Output unicamente
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(lCondiciones, lOrdenadoPor)

        lDataSet = oMantOfertas.PaginarOfertas(pBDD, pSRV, lTamañoDePagina, lPagina, lPaginas, lCondiciones, lOrdenadoPor)

        dgvOfertas.DataSource = Nothing
        dgvOfertas.Rows.Clear()
        If lDataSet.Tables.Contains("Ofertas") AndAlso lDataSet.Tables("Ofertas").Rows.Count > 0 Then
            dgvOfertas.DataSource = lDataSet.Tables("Ofertas")
            dgvOfertas.AutoResizeColumns()
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the last page by sending the current page count as the page number; with 7 pages it
    ''' asks for page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lDataSet As New DataSet     ' Para obtener el dataset de la consulta

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0 ' Output unicamente
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        ' When the count is not numeric, lPagina stays 0.
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If

        ArmaCamposParaConsulta(lCondiciones, lOrdenadoPor)

        lDataSet = oMantOfertas.PaginarOfertas(pBDD, pSRV, lTamañoDePagina, lPagina, lPaginas, lCondiciones, lOrdenadoPor)

        dgvOfertas.DataSource = Nothing
        dgvOfertas.Rows.Clear()
        If lDataSet.Tables.Contains("Ofertas") AndAlso lDataSet.Tables("Ofertas").Rows.Count > 0 Then
            dgvOfertas.DataSource = lDataSet.Tables("Ofertas")
            dgvOfertas.AutoResizeColumns()
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas


        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Goes back one page and never below 1. From page 1 it asks for 0, which is clamped back to 1,
    ''' so page 1 reloads.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lDataSet As New DataSet     ' Para obtener el dataset de la consulta

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0 ' Output unicamente
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina -= 1

        ' Verificar que no pase de 1
        If lPagina < 1 Then
            lPagina = 1
        End If

        ArmaCamposParaConsulta(lCondiciones, lOrdenadoPor)

        lDataSet = oMantOfertas.PaginarOfertas(pBDD, pSRV, lTamañoDePagina, lPagina, lPaginas, lCondiciones, lOrdenadoPor)

        dgvOfertas.DataSource = Nothing
        dgvOfertas.Rows.Clear()

        If lDataSet.Tables.Contains("Ofertas") AndAlso lDataSet.Tables("Ofertas").Rows.Count > 0 Then
            dgvOfertas.DataSource = lDataSet.Tables("Ofertas")
            dgvOfertas.AutoResizeColumns()
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Goes forward one page, capped at the page count shown. On page 7 of 7 it asks for 8, which
    ''' is capped to 7.
    ''' </summary>
    Private Sub AccionFlechaDerecha()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lDataSet As New DataSet     ' Para obtener el dataset de la consulta

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0 ' Output unicamente
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina += 1

        ' The cap uses the count from the previous query. When that count is 0, because nothing
        ' matched, the page asked for becomes 0.
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If

        ' Verificar que no pase de el maximo de paginas
        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If

        ArmaCamposParaConsulta(lCondiciones, lOrdenadoPor)

        lDataSet = oMantOfertas.PaginarOfertas(pBDD, pSRV, lTamañoDePagina, lPagina, lPaginas, lCondiciones, lOrdenadoPor)

        dgvOfertas.DataSource = Nothing
        dgvOfertas.Rows.Clear()
        If lDataSet.Tables.Contains("Ofertas") AndAlso lDataSet.Tables("Ofertas").Rows.Count > 0 Then
            dgvOfertas.DataSource = lDataSet.Tables("Ofertas")
            dgvOfertas.AutoResizeColumns()
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub
    ''' <summary>
    ''' Builds the filter text and ORDER BY clause that PaginarOfertas receives. It always filters
    ''' by store, and adds department, family and brand only for combos that have a selection.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Condiciones As String, ByRef OrdenadoPor As String)

        ' This local copy shadows the field for the rest of the method.
        Dim pAlmacen As Integer = Me.pAlmacen
        Dim pDepartamento As Object = cmbDepartamento.SelectedValue
        Dim pFamilia As Object = cmbFamilia.SelectedValue
        Dim pMarca As Object = cmbMarca.SelectedValue

        ' A numeric search is matched as an exact offer number. For store 5, department 3 and the
        ' text 120 the result is "Almacen = 5 And Departamento = 3 And Oferta = 120".
        If IsNumeric(tbBuscar.Text) Then    ' Bidimencional a Numero de oferta
            Condiciones = "Almacen = " & pAlmacen

            If Not IsNothing(pDepartamento) Then
                Condiciones = Condiciones & " And Departamento = " & pDepartamento
            End If

            If Not IsNothing(pFamilia) Then
                Condiciones = Condiciones & " And Familia = " & pFamilia
            End If

            If Not IsNothing(pMarca) Then
                Condiciones = Condiciones & " And Marca = " & pMarca
            End If

            Condiciones = Condiciones & " And Oferta = " & tbBuscar.Text.Trim
        Else
            Condiciones = "Almacen = " & pAlmacen

            If Not IsNothing(pDepartamento) Then
                Condiciones = Condiciones & " And Departamento = " & pDepartamento
            End If

            If Not IsNothing(pFamilia) Then
                Condiciones = Condiciones & " And Familia = " & pFamilia
            End If

            If Not IsNothing(pMarca) Then
                Condiciones = Condiciones & " And Marca = " & pMarca
            End If
            ' Other text is matched anywhere in the description, and single quotes are doubled so
            ' they stay inside the literal: O'BRIEN becomes like '%O''BRIEN%'. Empty text is not
            ' numeric, so it ends here with like '%%'.
            Condiciones = Condiciones & " And DescripcionOferta like '%" & Replace(tbBuscar.Text, "'", "''") & "%'"

        End If
        ' Every query sorts by IdOfertaE in descending order, so the page boundaries stay the same
        ' between calls.
        OrdenadoPor = " Order by [IdOfertaE] desc"

    End Sub


End Class
