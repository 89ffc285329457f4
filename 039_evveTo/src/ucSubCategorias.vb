Imports System.Data.OleDb
Imports clsAVI7N
''' <summary>
''' A user control that pages through the subcategories of the category chosen in the combo, using
''' server, database and user values the host passes in through write-only properties. On load the
''' combo is bound with the LlenandoCombos flag raised, so its selection events do not query while
''' it is filling. Every page move works the same way. It reads the requested page from tbPagina and
''' the total from tbPaginas, clears the grid, and asks PaginarSubCategoriasPYS for that page of the
''' selected category, filtered by the search text. It fills the grid from table "SCAT" and writes
''' back the page and the page count. Cell and row events keep gRenglon current, and that row picks
''' the subcategory handed to the modal add, edit, view or delete dialog; the current page is
''' reloaded once the dialog closes.
''' </summary>
Public Class ucSubCategorias
    ''' <summary>
    ''' Connection values and user name, set by the host before Load; every query and every dialog
    ''' this control opens receives them.
    ''' </summary>
    Private pSRV As String = ""
    Private pBDD As String = ""
    Private pUsuario As String = ""
    ''' <summary>
    ''' Raised only while the combo is being bound, so the SelectedIndexChanged events that binding
    ''' raises do not start a grid query against a half-filled combo.
    ''' </summary>
    Private LlenandoCombos As Boolean = False

    ''' <summary>
    ''' Last grid cell entered; gRenglon is the row whose subcategory the edit, view and delete
    ''' dialogs open on, and the header row gives -1, which those methods reject.
    ''' </summary>
    Private gColumna As Int32 = 0
    Private gRenglon As Int32 = 0

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page sent to the paging query; every paging method passes this same value.
    ''' </summary>
    Private lTamañoDePagina As Int32 = 50

    ''' <summary>
    ''' Grid column indexes in the order the designer adds the columns; LlenarGridSubCategorias and
    ''' the dialog openers address cells by them, so they must follow that order.
    ''' </summary>
    Private Const cat_Categoria As Integer = 0
    Private Const cat_SubCategoria As Integer = 1
    Private Const cat_Descripcion As Integer = 2
    Private Const cat_Usuario As Integer = 3
    Private Const cat_FechaActualizacion As Integer = 4

    Private Const cat_Columnas As Integer = 5

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Two instances of the same maintenance class: one reads the category list, the other pages
    ''' subcategories.
    ''' </summary>
    Private oMantCategorias As New clsALVIVIO.clsMantProductosYServicios
    Private oMantSCategorias As New clsALVIVIO.clsMantProductosYServicios

    ''' <summary>
    ''' Write-only; the host must set this before the control loads, because Load already queries
    ''' with it.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Records the double-clicked cell and opens the edit dialog on that row; a header double-click
    ''' gives row -1, which ClickEnBotonModificar ignores.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(ByVal sender As Object,
                                             ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubCategorias.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' Keeps the remembered position current as the mouse or keyboard moves, so the bottom buttons
    ''' act on the highlighted row.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(ByVal sender As Object,
                                       ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubCategorias.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object,
                                ByVal e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub

    Private Sub pbVideoTutorial_Click(ByVal sender As System.Object,
                                      ByVal e As System.EventArgs) Handles pbVideoTutorial.Click
        Dim clsVT As New clsVideoTutorial.clsVideoTutorial
        clsVT.Video = "https://www.youtube.com/watch?v=1PqHviBLsTI"
        clsVT.VideoTutorial()
    End Sub

    ''' <summary>
    ''' Each paging button routes to the same routine that the matching key in the KeyDown handler
    ''' calls.
    ''' </summary>
    Private Sub btnInicio_Click(ByVal sender As Object,
                                ByVal e As System.EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub

    Private Sub btnAtras_Click(ByVal sender As Object,
                               ByVal e As System.EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(ByVal sender As Object,
                                  ByVal e As System.EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub

    Private Sub btnFinal_Click(ByVal sender As Object,
                               ByVal e As System.EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object,
                               ByVal e As System.EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object,
                                ByVal e As System.EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub

    ''' <summary>
    ''' The grid only edits programmatically, so this forces upper case in a cell editor only when
    ''' code starts an edit.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(ByVal sender As Object,
                                                   ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvSubCategorias.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            TryCast(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    ''' <summary>
    ''' The search box turns yellow while it has focus, and LostFocus restores the default colour.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Maps navigation keys, including their numeric keypad twins, onto the paging routines; keys
    ''' listed with no action, and any unlisted key, do nothing.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(ByVal sender As Object,
                                     ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1  ' 35 END o Numpad1
                AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7  '36 HOME o Numpad7
                AccionTeclaInicio()
            Case Keys.Left, Keys.NumPad4, Keys.Next, Keys.NumPad9 ' 37 Flecha Izq, Av Pág, Numpad4 o Numpad9
                AccionFlechaIzquierda()
            Case Keys.Right, Keys.NumPad6, Keys.Prior, Keys.NumPad3 ' 39 Flecha Derecha, Re Pág, Numpad6 o Numpad3
                AccionFlechaDerecha()
            Case Keys.Return
                AccionTeclaIntro(True)
            Case Keys.Up, Keys.NumPad2, Keys.NumPad5, Keys.NumPad8   ' 38 Flecha arriba, NumPad2, NumPad5, NumPad8
        End Select
    End Sub

    ''' <summary>
    ''' Enter re-queries from page 1 with the search text sent to the server; plain typing only
    ''' filters the rows already loaded, through TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(ByVal sender As System.Object,
                                  ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            BuscarInformacion()
        End If
    End Sub

    ''' <summary>
    ''' Enter clamps the typed page into the range 1 to the total before reloading: with 4 pages,
    ''' typing 9 gives 4, and 0 or blank gives 1. Any other key goes through SoloNumeros, and a zero
    ''' result discards it.
    ''' </summary>
    Private Sub tbPagina_KeyPress(ByVal sender As System.Object,
                                  ByVal e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Dim lPaginaIr As Integer = 0
            Dim lPaginas As Integer = 0
            lPaginaIr = 0
            lPaginas = 0
            If IsNumeric(tbPagina.Text) Then lPaginaIr = CInt(tbPagina.Text)
            If IsNumeric(tbPaginas.Text) Then lPaginas = CInt(tbPaginas.Text)
            If lPaginaIr > 0 Then
                ' si es mayor que las existentes, asigna la ultima
                If lPaginaIr > lPaginas Then
                    tbPagina.Text = CStr(lPaginas)
                End If
            Else
                tbPagina.Text = CStr(1)
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        Else
            Dim iKeyAscii As Int16 = Asc(UCase(e.KeyChar))
            iKeyAscii = oProcGenerales.SoloNumeros(iKeyAscii, False)
            If iKeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Page 1 is loaded only when at least one category exists; any exception during this first
    ''' load is shown in a message, leaving the control empty instead of failing the host.
    ''' </summary>
    Private Sub ucSubCategorias_Load(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LlenarCombos()
            InicializarCombos()
            If cmbCategorias.Items.Count > 0 Then
                tbPagina.Text = "1"
                AccionTeclaInicio()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbBuscar_LostFocus(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = System.Windows.Forms.Control.DefaultBackColor
    End Sub

    Private Sub dgvRegistros_PreviewKeyDown(ByVal sender As Object,
                                            ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles dgvSubCategorias.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.End,
                 Keys.NumPad1,
                 Keys.Home,
                 Keys.NumPad7,
                 Keys.Next,
                 Keys.Left, Keys.NumPad4, Keys.NumPad5,
                 Keys.Prior, Keys.Right,
                 Keys.NumPad6,
                 Keys.Return

            Case Keys.NumPad2,
                   Keys.NumPad8
                If e.IsInputKey Then
                End If
            Case Else
                If e.IsInputKey Then
                End If
        End Select
    End Sub

    Private Sub dgvRegistros_RowEnter(ByVal sender As System.Object,
                                      ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubCategorias.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Ignored while the combo is being bound; otherwise a new category always restarts at page 1.
    ''' </summary>
    Private Sub cmbCategorias_SelectedIndexChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles cmbCategorias.SelectedIndexChanged
        If LlenandoCombos = False Then
            tbPagina.Text = "1"
            AccionTeclaInicio()
        End If
    End Sub

    ''' <summary>
    ''' The hidden, disabled box works as a refresh signal: setting its text to "A" reloads the
    ''' current page, then clears it. That clearing fires this event again, but blank text does not
    ''' match, so the refresh does not repeat.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(ByVal sender As System.Object,
                                         ByVal e As System.EventArgs) Handles tbActualizar.TextChanged
        If tbActualizar.Text.Trim = "A" Then ' actualizar pagina (refrescar)
            AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs on every keystroke and hides rows of the loaded page only; it does not query the
    ''' server.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' Restarts at page 1 under a wait cursor; DoEvents lets the cursor repaint before the blocking
    ''' query and again after it.
    ''' </summary>
    Private Sub BuscarInformacion()
        tbPagina.Text = "1"
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        AccionTeclaInicio()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Loads the category reader into a table named "CAT" and rebinds the combo only when rows came
    ''' back, so an empty result leaves the previous list in place. DisplayMember shows Descripcion,
    ''' while SelectedValue yields the Categoria key used by the paging query and the dialogs.
    ''' </summary>
    Private Sub ConsultarCategorias()
        Dim OleDbDatosReader As OleDbDataReader = Nothing
        Dim DS As New DataSet


        OleDbDatosReader = oMantCategorias.ConsultaCategoriasPYSPorDescripcion(pBDD, pSRV)
        If OleDbDatosReader.HasRows Then
            DS.Tables.Add("CAT")
            DS.Tables("CAT").Load(OleDbDatosReader)
        End If
        OleDbDatosReader.Close()

        If DS.Tables.Contains("CAT") Then
            If DS.Tables("CAT").Rows.Count > 0 Then
                ' DataSource is cleared first, because the Items collection of a bound combo
                ' cannot be cleared.
                cmbCategorias.DataSource = Nothing
                cmbCategorias.Items.Clear()
                cmbCategorias.DataSource = DS.Tables("CAT")
                cmbCategorias.DisplayMember = "Descripcion"
                cmbCategorias.ValueMember = "Categoria"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any non-empty trimmed text counts as a filter. Contains is case-sensitive, and tbBuscar
    ''' upper-cases what is typed, so "AB" keeps "CAB01" visible and hides "XY02". Empty text makes
    ''' every row visible again.
    ''' </summary>
    Private Sub FiltrarGrid()
        Dim I As Int32
        If tbBuscar.Text.Trim > "" Then
            ' Hiding the grid during the loop avoids a repaint for each row changed.
            dgvSubCategorias.Visible = False
            For I = 0 To dgvSubCategorias.Rows.Count - 1
                Try
                    ' The cell value is an Object, so Contains is bound late; a row whose value
                    ' throws, such as Nothing, is caught and left as it was.
                    If dgvSubCategorias.Item(cat_SubCategoria, I).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvSubCategorias.Rows(I).Visible = True
                    Else
                        ' The current cell is cleared first because the grid refuses to hide the
                        ' row that holds it.
                        dgvSubCategorias.CurrentCell = Nothing
                        gRenglon = -1
                        dgvSubCategorias.Rows(I).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next
            dgvSubCategorias.Visible = True
        Else
            For I = 0 To dgvSubCategorias.Rows.Count - 1
                Try
                    dgvSubCategorias.Rows(I).Visible = True
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

   ''' <summary>
   ''' The combo is enabled only when it has categories; selecting index 0 gives the first query a
   ''' SelectedValue.
   ''' </summary>
   Private Sub InicializarCombos()
        If cmbCategorias.Items.Count > 0 Then
            cmbCategorias.SelectedIndex = 0
            cmbCategorias.Enabled = True
        Else
            cmbCategorias.Enabled = False
        End If
    End Sub

   ''' <summary>
   ''' The flag wraps the fill so that binding-driven selection changes are ignored by
   ''' cmbCategorias_SelectedIndexChanged.
   ''' </summary>
   Private Sub LlenarCombos()
        LlenandoCombos = True

        ConsultarCategorias()

        LlenandoCombos = False
    End Sub

    ''' <summary>
    ''' Appends one grid row per row of "SCAT" and does not clear the grid, so callers clear it
    ''' first. The text columns are trimmed and the date is stored as the raw value. A result
    ''' without one of these five named columns throws.
    ''' </summary>
    Private Sub LlenarGridSubCategorias(ByVal DS As DataSet)
        Dim RenglonNvo(cat_Columnas) As String
        Dim drv As DataRow
        For Each drv In DS.Tables("SCAT").Rows
            With dgvSubCategorias
                .Rows.Add(RenglonNvo)

                .Item(cat_Categoria, .Rows.Count - 1).Value = drv.Item("Categoria").ToString().Trim
                .Item(cat_SubCategoria, .Rows.Count - 1).Value = drv.Item("SubCategoria").ToString().Trim
                .Item(cat_Descripcion, .Rows.Count - 1).Value = drv.Item("Descripcion").ToString().Trim
                .Item(cat_Usuario, .Rows.Count - 1).Value = drv.Item("Usuario").ToString().Trim
                .Item(cat_FechaActualizacion, .Rows.Count - 1).Value = drv.Item("FechaActualizacion")
            End With
        Next
    End Sub

    ''' <summary>
    ''' Reloads whatever page tbPagina currently shows; used after every dialog closes and by the
    ''' refresh signal. Non-numeric page text requests page 0. An empty result shows page 0, and
    ''' tbPaginas shows lPaginas as it stands after the paging call.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DS As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim mCategoria As Object = Nothing
        Dim mBusqueda As Object = Nothing


        If IsNumeric(tbPagina.Text) Then lPagina = CInt(tbPagina.Text.Trim)
        dgvSubCategorias.DataSource = Nothing
        dgvSubCategorias.Rows.Clear()
        mCategoria = cmbCategorias.SelectedValue
        mBusqueda = tbBuscar.Text.Trim

        DS = oMantSCategorias.PaginarSubCategoriasPYS(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, mCategoria, mBusqueda)
        If DS.Tables.Contains("SCAT") Then
            If DS.Tables("SCAT").Rows.Count > 0 Then
                LlenarGridSubCategorias(DS)
                dgvSubCategorias.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always requests page 1, whatever tbPagina holds; the total is taken from the paging call.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DS As New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0

        Dim mCategoria As Object = Nothing
        Dim mBusqueda As Object = Nothing

        dgvSubCategorias.DataSource = Nothing
        dgvSubCategorias.Rows.Clear()
        mCategoria = cmbCategorias.SelectedValue
        mBusqueda = tbBuscar.Text.Trim

        DS = oMantSCategorias.PaginarSubCategoriasPYS(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, mCategoria, mBusqueda)
        If DS.Tables.Contains("SCAT") Then
            If DS.Tables("SCAT").Rows.Count > 0 Then
                LlenarGridSubCategorias(DS)
                dgvSubCategorias.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Requests the page equal to the total shown in tbPaginas: with 7 pages it asks for page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DS As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim mCategoria As Object = Nothing
        Dim mBusqueda As Object = Nothing

        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPagina)
        If IsNumeric(tbPaginas.Text) AndAlso lPagina > CInt(tbPaginas.Text.Trim) Then
            lPagina = CInt(tbPaginas.Text.Trim)
        End If
        dgvSubCategorias.DataSource = Nothing
        dgvSubCategorias.Rows.Clear()
        mCategoria = cmbCategorias.SelectedValue
        mBusqueda = tbBuscar.Text.Trim

        DS = oMantSCategorias.PaginarSubCategoriasPYS(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, mCategoria, mBusqueda)
        If DS.Tables.Contains("SCAT") Then
            If DS.Tables("SCAT").Rows.Count > 0 Then
                LlenarGridSubCategorias(DS)
                dgvSubCategorias.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps back one page with a floor of 1: page 3 requests 2, and page 1 requests 1 again.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DS As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim mCategoria As Object = Nothing
        Dim mBusqueda As Object = Nothing


        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPagina)
        lPagina -= 1
        If lPagina < 1 Then lPagina = 1
        dgvSubCategorias.DataSource = Nothing
        dgvSubCategorias.Rows.Clear()
        mCategoria = cmbCategorias.SelectedValue
        mBusqueda = tbBuscar.Text.Trim

        DS = oMantSCategorias.PaginarSubCategoriasPYS(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, mCategoria, mBusqueda)
        If DS.Tables.Contains("SCAT") Then
            If DS.Tables("SCAT").Rows.Count > 0 Then
                LlenarGridSubCategorias(DS)
                dgvSubCategorias.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps forward one page, capped at the total: page 2 of 4 requests 3, and page 4 of 4
    ''' requests 4 again. A total of 0 requests page 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Dim DS As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim mCategoria As Object = Nothing
        Dim mBusqueda As Object = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPagina)
        lPagina += 1
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPaginas)
        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If
        dgvSubCategorias.DataSource = Nothing
        dgvSubCategorias.Rows.Clear()
        mCategoria = cmbCategorias.SelectedValue
        mBusqueda = tbBuscar.Text.Trim

        DS = oMantSCategorias.PaginarSubCategoriasPYS(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, mCategoria, mBusqueda)
        If DS.Tables.Contains("SCAT") Then
            If DS.Tables("SCAT").Rows.Count > 0 Then
                LlenarGridSubCategorias(DS)
                dgvSubCategorias.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub

    ''' <summary>
    ''' Opens the dialog with a blank subcategory and operation 2 for the selected category. Its
    ''' properties are set before InicializarControl is called. ShowDialog is modal, so the reload
    ''' runs only after the dialog closes and shows any new row.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        Dim ofrmSubCatego = New frmSubCategoria
        With ofrmSubCatego.UcSubCategoria1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .Usuario = pUsuario
            .Categoria = cmbCategorias.SelectedValue
            .CategoriaDescripcion = cmbCategorias.Text.Trim

            .SCategoria = ""
            .ProcesoDeOperacion = 2
        End With
        ofrmSubCatego.UcSubCategoria1.InicializarControl()
        ofrmSubCatego.StartPosition = FormStartPosition.CenterScreen
        ofrmSubCatego.WindowState = FormWindowState.Normal
        ofrmSubCatego.Tag = Me.Tag
        ofrmSubCatego.ShowDialog(Me)
        ofrmSubCatego.Dispose()

        AccionPaginaEspecifica()
    End Sub

    ''' <summary>
    ''' Needs at least one row and a non-negative remembered row; the key comes from the
    ''' SubCategoria column of that row, so gRenglon 3 opens the fourth row's subcategory with
    ''' operation 3.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim mSCategoria As Object = Nothing

        If dgvSubCategorias.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            mSCategoria = dgvSubCategorias.Item(cat_SubCategoria, gRenglon).Value

            Dim ofrmSubCatego = New frmSubCategoria
            With ofrmSubCatego.UcSubCategoria1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .Usuario = pUsuario
                .Categoria = cmbCategorias.SelectedValue
                .CategoriaDescripcion = cmbCategorias.Text.Trim

                .SCategoria = mSCategoria
                .ProcesoDeOperacion = 3
            End With
            ofrmSubCatego.UcSubCategoria1.InicializarControl()
            ofrmSubCatego.WindowState = FormWindowState.Normal
            ofrmSubCatego.StartPosition = FormStartPosition.CenterScreen
            ofrmSubCatego.Tag = Me.Tag
            ofrmSubCatego.ShowDialog(Me)
            ofrmSubCatego.Dispose()

            AccionPaginaEspecifica()
        End If
    End Sub

    ''' <summary>
    ''' Same row selection as editing, but the dialog opens with operation 8; the page is still
    ''' reloaded afterwards.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim mSCategoria As Object = Nothing

        If dgvSubCategorias.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            mSCategoria = dgvSubCategorias.Item(cat_SubCategoria, gRenglon).Value


            Dim ofrmSubCatego = New frmSubCategoria
            With ofrmSubCatego.UcSubCategoria1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .Usuario = pUsuario
                .Categoria = cmbCategorias.SelectedValue
                .CategoriaDescripcion = cmbCategorias.Text.Trim

                .SCategoria = mSCategoria
                .ProcesoDeOperacion = 8 ' consultar
            End With
            ofrmSubCatego.UcSubCategoria1.InicializarControl()
            ofrmSubCatego.WindowState = FormWindowState.Normal
            ofrmSubCatego.StartPosition = FormStartPosition.CenterScreen
            ofrmSubCatego.Tag = Me.Tag
            ofrmSubCatego.ShowDialog(Me)
            ofrmSubCatego.Dispose()

            AccionPaginaEspecifica()
        End If
    End Sub

    ''' <summary>
    ''' Opens the dialog on the remembered row's subcategory with operation 4, then reloads the same
    ''' page; if no rows remain, the page box shows 0.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim mSCategoria As Object = Nothing

        If dgvSubCategorias.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            mSCategoria = dgvSubCategorias.Item(cat_SubCategoria, gRenglon).Value

            Dim ofrmSubCatego = New frmSubCategoria
            With ofrmSubCatego.UcSubCategoria1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .Usuario = pUsuario
                .Categoria = cmbCategorias.SelectedValue
                .CategoriaDescripcion = cmbCategorias.Text.Trim

                .SCategoria = mSCategoria
                .ProcesoDeOperacion = 4
            End With
            ofrmSubCatego.UcSubCategoria1.InicializarControl()
            ofrmSubCatego.WindowState = FormWindowState.Normal
            ofrmSubCatego.StartPosition = FormStartPosition.CenterScreen
            ofrmSubCatego.Tag = Me.Tag
            ofrmSubCatego.ShowDialog(Me)
            ofrmSubCatego.Dispose()

            AccionPaginaEspecifica()
        End If
    End Sub
End Class
