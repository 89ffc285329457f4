''' <summary>
''' Shows one warehouse's cash registers or quote stations in a paged grid and opens a detail form
''' to add, edit, view or delete an entry. The caller must set the write-only properties before
''' showing the form, because Load reads them at once. Every refresh goes the same way:
''' ArmaCamposParaConsulta builds the field list, filter and ordering from pTabla, pAlmacen and the
''' search text, and then oAccBDD.ProcesarCatalogo fills dgvRegistros for the requested page. The
''' page number and page count shown in tbPagina and tbPaginas are the only paging state between
''' calls. Typing in the search box also filters the loaded rows locally before any new query.
''' </summary>
Public Class frmCatalogoGenerico2
    Private Const dgv_Id As Integer = 0 'Id
    Private Const dgv_Descripcion As Integer = 1 'Descripcion
    Private Const dgv_Seleccionar As Integer = 2 'boton Seleccionar
    Private Const dgv_Columnas As Integer = 3 'Cantidad de columnas (siempre será la última + 1)
    Private pSRV As String = ""                               'Propiedad Privada que almacena el Servidor
    ''' <summary>
    ''' Passed to ProcesarCatalogo and to every detail form, so it must be assigned before the form
    ''' loads.
    ''' </summary>
    Public WriteOnly Property SRV As String                   'Propiedad para recibir el Servidor
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property
    Private pBDD As String = ""                               'Propiedad Privada que almacena la Base de Datos
    Public WriteOnly Property BDD As String                   'Propiedad para recibir la Base de Datos
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property
    ''' <summary>
    ''' Goes into every filter as "Almacen = n" and into the detail forms, so the grid only ever
    ''' shows rows of this one warehouse; it stays 0 if never set.
    ''' </summary>
    Private pAlmacen As Integer = 0                           'Propiedad privada que almacena el almacen
    Public WriteOnly Property Almacen As Integer              'Propiedad para recibir el código de almacen
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property    'Codigo de almacen
    ''' <summary>
    ''' Has no initial value, so Load, which trims it, throws a NullReferenceException unless
    ''' AlmacenNombre was set first; the detail forms also receive it trimmed.
    ''' </summary>
    Private pAlmacenNombre As String                          'Propiedad privada que almacena el Nombre del almacen
    Public WriteOnly Property AlmacenNombre As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property    'Nombre de almacen
    ''' <summary>
    ''' Selects both the query branch in ArmaCamposParaConsulta and the detail form to open; only
    ''' "vw_AVI022CAJ" and "vw_AVI024COT" are handled there, and any other value leaves the query
    ''' fragments as Nothing and opens no form.
    ''' </summary>
    Private pTabla As String = ""                               'Propiedad Privada que almacena la Tabla
    Public WriteOnly Property Tabla As String
        Set(ByVal Value As String)
            pTabla = Value
        End Set
    End Property    'propiedad que almacena la Tabla
    ''' <summary>
    ''' Read only in Load to enable Nuevo, Modifica and Borrar together; Consultar is never disabled
    ''' by it. The setter takes a String that Visual Basic converts to Boolean, so the caller passes
    ''' text such as "True".
    ''' </summary>
    Private pMostrarBotones As Boolean = False
    Public WriteOnly Property MostrarBotones As String
        Set(ByVal Value As String)
            pMostrarBotones = Value
        End Set
    End Property
    Private LlenandoCombos As Boolean = False
    ''' <summary>
    ''' gColumna and gRenglon hold the grid cell last entered or double-clicked. gRenglon picks the
    ''' row whose key the detail actions read, and a value below 0, as a header row gives, makes
    ''' those actions do nothing.
    ''' </summary>
    Private gColumna As Integer = 0 '   En esta variable se guarda el valor de la columna seleccionada del grid
    Private gRenglon As Integer = 0

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Number of rows per page handed to ProcesarCatalogo on every load.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Runs every grid query of this form through ProcesarCatalogo.
    ''' </summary>
    Private oAccBDD As New clsAVI7N.clsAccesarBdD
    Private oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Private oMantDepartamentos As New clsAVI7N.clsMantDepartamentos
    Private oMantTDM As New clsALVIVIO.clsMantTiposDeMovimiento

    ''' <summary>
    ''' Stores the clicked coordinates before calling ClickEnBotonModificar, because that method
    ''' reads gRenglon rather than the event arguments; double-clicking a column header gives
    ''' RowIndex -1, so nothing opens.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        If btnModificar.Enabled Then
            ClickEnBotonModificar()
        End If
    End Sub

    ''' <summary>
    ''' Keeps gRenglon in step with keyboard and mouse moves, so the buttons act on the row the user
    ''' is on.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub
 
    ''' <summary>
    ''' The tutorial is chosen by comparing pTabla with fixed names; for any other value the click
    ''' does nothing.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim VideoTutorial As New clsVideoTutorial.clsVideoTutorial
        Select Case pTabla
            Case "vw_AVI024COT"
                VideoTutorial.Video = "https://videos.example/tutorial-cotizadores"
                VideoTutorial.VideoTutorial()
            Case "vw_AVI022CAJ"
                VideoTutorial.Video = "https://videos.example/tutorial-cajas"
                VideoTutorial.VideoTutorial()
        End Select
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

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' The grid is edit-programmatically, so this only affects edits started from code; it forces
    ''' any text editor in a cell to upper case, in line with the search box.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            DirectCast(e.Control, TextBox).CharacterCasing = Windows.Forms.CharacterCasing.Upper
        End If
    End Sub

    ''' <summary>
    ''' Yellow marks the search box while it has focus; tbBuscar_LostFocus restores the default
    ''' colour.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(sender As Object, e As EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub


    ''' <summary>
    ''' Maps paging keys to the navigation routines: End or NumPad1 goes to the last page, Home or
    ''' NumPad7 to the first, and the left and right groups move one page back or forward.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1 '35, 97
                AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7 '36, 103
                AccionTeclaInicio()
            Case Keys.Left, Keys.Prior, Keys.NumPad4, Keys.NumPad9 '37, 100
                AccionFlechaIzquierda()
            Case Keys.Right, Keys.Next, Keys.NumPad3, Keys.NumPad6 '39,102
                AccionFlechaDerecha()
            Case Keys.Return '13
                'Almacenar Coordenadas
                AccionTeclaIntro(True)
            Case Keys.Up, Keys.NumPad8, Keys.NumPad5, Keys.NumPad2 '38,104
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the search box runs a new query from page 1, while plain typing only filters the
    ''' rows already loaded through tbBuscar_TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then
            BuscarInformacion()
        End If
    End Sub

    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim paginaactual As Integer = 0
            Dim paginas As Integer = 0

            If IsNumeric(tbPagina.Text) Then
                paginaactual = CInt(tbPagina.Text)
            End If
            If IsNumeric(tbPaginas.Text) Then
                paginas = CInt(tbPaginas.Text)
            End If

            If paginaactual > 0 Then
                If paginaactual > paginas Then
                    tbPagina.Text = paginas
                End If
            Else
                tbPagina.Text = 1
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        Else
            Dim asci As Short
            asci = Asc(UCase(e.KeyChar))
            asci = oProcGenerales.SoloNumeros(asci, False)
            If asci = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the warehouse name, resets the page to 1 and loads the first page before the edit
    ''' buttons are enabled or disabled, so every property must be set before the form is shown.
    ''' </summary>
    Private Sub frmCatalogoGenerico1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        tbPagina.Text = "1"
        AccionTeclaInicio()
        btnBorrar.Enabled = pMostrarBotones
        btnModificar.Enabled = pMostrarBotones
        btnNuevo.Enabled = pMostrarBotones
    End Sub

    Private Sub tbBuscar_LostFocus(sender As Object, e As EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = DefaultBackColor
    End Sub

    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7
            Case Keys.Left
            Case Keys.Right
            Case Keys.Enter
            Case Keys.Next
            Case Keys.Prior
            Case Keys.End
            Case Keys.Home
            Case e.IsInputKey
        End Select
    End Sub

    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' A hidden text box used as a refresh signal: when its text becomes "A", the current page
    ''' reloads. Clearing it afterwards raises TextChanged again, but "" does not match, so the
    ''' refresh does not repeat.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(sender As Object, e As EventArgs) Handles tbActualizar.TextChanged
        If tbActualizar.Text.Trim = "A" Then
            AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs on every keystroke and only hides or shows rows of the current page; nothing is read
    ''' from the database here.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' Fills three ByRef strings that ProcesarCatalogo uses as field list, filter and ordering. A
    ''' numeric search matches the key column exactly, and any other text becomes a substring LIKE
    ''' on Descripcion with single quotes doubled so it stays inside the SQL literal. Example:
    ''' pAlmacen 3 with "NORTE" gives "Almacen = 3 and Descripcion like '%NORTE%'", while "12" gives
    ''' "Almacen = 3 and Caja = 12". An empty box is not numeric, so it gives like '%%' and matches
    ''' every row. An unknown pTabla leaves all three untouched.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Select Case pTabla
            Case "vw_AVI022CAJ"
                ' Descripcion is trimmed and aliased back to the same name so the grid column and
                ' the ordering still find it; Almacen comes first and the key column second, which
                ' is the position the detail actions read.
                Campos = "[Almacen],[Caja],Trim([Descripcion]) as Descripcion,[ImpresoraTickets1],[TipoDeImpresoraTT],[MembreteTT],[LeyendaTT],[ImpresoraTickets2],[TipoDeImpresoraMT],[ImprimirEtiquetasIMT],[MembreteMT],[LeyendaMT],[ImpresoraDocumentos],[TipoDeImpresoraD],[IdPoliticaE],[MostrarCodigoDeProducto],[UsarConsecutivoGeneral],[LetraDeFacturas],[ConsecutivoDeFacturas],[LetraDeComplementosDePago],[ConsecutivoDeComplementosDePago],[LetraDeNotasDeCredito],[ConsecutivoDeNotasDeCredito],[LetraDeTraslados],[ConsecutivoDeTraslados],[LetraDeRetenciones],[ConsecutivoDeRetenciones],[Usuario],[FechaDeActualizacion]"
                Condiciones = "Almacen = " + pAlmacen.ToString.Trim
                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = Condiciones + " and "
                    Condiciones = Condiciones + "Caja = " + tbBuscar.Text.Trim
                Else
                    Condiciones = Condiciones + " and "
                    Condiciones = Condiciones + "Descripcion like '%" + tbBuscar.Text.Trim.Replace("'", "''") + "%'"
                End If
                OrdenadoPor = "Descripcion"
            Case "vw_AVI024COT"
                ' The quote-station list follows the same pattern, with Cotizador as the second
                ' field and key.
                Campos = "[Almacen],[Cotizador],Trim([Descripcion]) as Descripcion,[ImpresoraTickets1],[TipoDeImpresoraTT],[MembreteTT],[LeyendaTT],[ImpresoraTickets2],[TipoDeImpresoraMT],[ImprimirEtiquetasIMT],[MembreteMT],[LeyendaMT],[ImpresoraDocumentos],[TipoDeImpresoraD],[MostrarCodigoDeProducto],[FolioCotizacion],[UsarConsecutivoGeneral],[Usuario],[FechaDeActualizacion]"
                Condiciones = "Almacen = " + pAlmacen.ToString.Trim
                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = Condiciones + " and "
                    Condiciones = Condiciones + "Cotizador = " + tbBuscar.Text.Trim
                Else
                    Condiciones = Condiciones + " and "
                    Condiciones = Condiciones + "Descripcion like '%" + tbBuscar.Text.Trim.Replace("'", "''") + "%'"
                End If
                OrdenadoPor = "Descripcion"
        End Select
    End Sub
    ''' <summary>
    ''' Hides every loaded row whose Descripcion cell (column 2) does not contain the search text; the
    ''' match is case-sensitive, and the box forces upper case. The grid is hidden during the loop
    ''' so it does not repaint once per row. The current cell is cleared before a row is hidden,
    ''' because a DataGridView cannot hide the row that holds the current cell. Any exception, for
    ''' example from an empty cell value, is swallowed and leaves that row's visibility as it was.
    ''' An empty search shows every row again.
    ''' </summary>
    Private Sub FiltrarGrid()

        If tbBuscar.Text.Trim > "" Then
            dgvRegistros.Visible = False
            For intRow As Integer = 0 To dgvRegistros.Rows.Count - 1
                Try
                    If dgvRegistros.Item(2, intRow).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvRegistros.Rows.Item(intRow).Visible = True
                    Else
                        dgvRegistros.CurrentCell = Nothing
                        dgvRegistros.Rows.Item(intRow).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next intRow
            dgvRegistros.Visible = True
        Else
            For intRow As Integer = 0 To dgvRegistros.Rows.Count - 1
                Try
                    dgvRegistros.Rows.Item(intRow).Visible = True
                Catch ex As Exception
                End Try
            Next intRow
        End If
    End Sub

    'Actualizar después de Modificar el registro
    Private Sub AccionPaginaEspecifica()
        ' Reloads the page number currently typed in tbPagina with the present search, so the grid
        ' reflects whatever a detail form changed; a non-numeric page text is sent as 0. The
        ' values of pagina and paginas read back after the call are what the two boxes then show.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim pagina As Integer = 0
        Dim paginas As Integer = 0
        ' These locals are untyped, so they are Object, and they stay Nothing if
        ' ArmaCamposParaConsulta matches no table.
        Dim pCampos = Nothing
        Dim pCondiciones = Nothing
        Dim pOrdenadoPor = Nothing

        If IsNumeric(tbPagina.Text) Then
            pagina = CInt(tbPagina.Text.Trim)
        End If

        ' The paging group is shown and enabled on every load, whatever the page count.
        GroupBox1.Visible = True 'De acuerdo a las páginas
        GroupBox1.Enabled = True 'De acuerdo a las páginas

        ArmaCamposParaConsulta(pCampos, pCondiciones, pOrdenadoPor)
        'Despliega la informacion de Pagina y Paginas))
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, pCampos, pCondiciones, pOrdenadoPor, dgvRegistros, pagina, lTamañoDePagina, paginas)
        tbPagina.Text = pagina
        tbPaginas.Text = paginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always asks for page 1 and is the standard fresh load used by Load, BuscarInformacion and
    ''' the Home keys; the page count comes back through paginas.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim pagina As Integer = 1
        Dim paginas As Integer = 0
        Dim pCampos = Nothing
        Dim pCondiciones = Nothing
        Dim pOrdenadoPor = Nothing

        GroupBox1.Visible = True 'De acuerdo a las páginas
        GroupBox1.Enabled = True 'De acuerdo a las páginas

        ArmaCamposParaConsulta(pCampos, pCondiciones, pOrdenadoPor)
        'Despliega la informacion de Pagina y Paginas))
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, pCampos, pCondiciones, pOrdenadoPor, dgvRegistros, pagina, lTamañoDePagina, paginas)
        tbPagina.Text = pagina
        tbPaginas.Text = paginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Uses the page count currently displayed as the target page, so "7" in tbPaginas requests
    ''' page 7; the count that is shown afterwards is the one read back from the new query.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim pagina As Integer = 0
        Dim paginas As Integer = 0
        Dim pCampos = Nothing
        Dim pCondiciones = Nothing
        Dim pOrdenadoPor = Nothing

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, pagina)
        End If
        If IsNumeric(tbPaginas.Text) AndAlso pagina > Integer.Parse(tbPaginas.Text.Trim) Then
            pagina = Integer.Parse(tbPaginas.Text.Trim)
        End If
        GroupBox1.Visible = True 'De acuerdo a las páginas
        GroupBox1.Enabled = True 'De acuerdo a las páginas

        ArmaCamposParaConsulta(pCampos, pCondiciones, pOrdenadoPor)
        'Despliega la informacion de Pagina y Paginas))
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, pCampos, pCondiciones, pOrdenadoPor, dgvRegistros, pagina, lTamañoDePagina, paginas)
        tbPagina.Text = pagina
        tbPaginas.Text = paginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Goes one page back from the displayed page and never below 1: from page 1, 0 is raised to 1
    ''' and the first page simply reloads.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim pagina As Integer = 0
        Dim paginas As Integer = 0
        Dim pCampos = Nothing
        Dim pCondiciones = Nothing
        Dim pOrdenadoPor = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, pagina)
        End If
        pagina = pagina - 1
        If pagina < 1 Then
            pagina = 1
        End If
        GroupBox1.Visible = True 'De acuerdo a las páginas
        GroupBox1.Enabled = True 'De acuerdo a las páginas

        ArmaCamposParaConsulta(pCampos, pCondiciones, pOrdenadoPor)
        'Despliega la informacion de Pagina y Paginas))
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, pCampos, pCondiciones, pOrdenadoPor, dgvRegistros, pagina, lTamañoDePagina, paginas)
        tbPagina.Text = pagina
        tbPaginas.Text = paginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Goes one page forward but never past the displayed count: at 7 of 7, 8 is cut back to 7.
    ''' Here paginas starts from the displayed count rather than 0; with no count shown it stays 0,
    ''' and so does the requested page.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim pagina As Integer = 0
        Dim paginas As Integer = 0
        Dim pCampos = Nothing
        Dim pCondiciones = Nothing
        Dim pOrdenadoPor = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, pagina)
        End If
        pagina = pagina + 1
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, paginas)
        End If
        If pagina > paginas Then
            pagina = paginas
        End If
        GroupBox1.Visible = True 'De acuerdo a las páginas
        GroupBox1.Enabled = True 'De acuerdo a las páginas

        ArmaCamposParaConsulta(pCampos, pCondiciones, pOrdenadoPor)
        'Despliega la informacion de Pagina y Paginas))
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, pCampos, pCondiciones, pOrdenadoPor, dgvRegistros, pagina, lTamañoDePagina, paginas)
        tbPagina.Text = pagina
        tbPaginas.Text = paginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(Esconder As Boolean)
    End Sub

    ''' <summary>
    ''' The page box is reset to "1" before AccionTeclaInicio, so the box already matches the page
    ''' being fetched.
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
    ''' Opens the matching detail form modally in operation mode 2 with Registro 0, passing
    ''' connection, user and warehouse details. When the dialog closes, the current page reloads so
    ''' a new entry appears. Like the other actions, it returns early when gRenglon is below 0.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()

        If dgvRegistros.Rows.Count >= 0 Then
            If gRenglon < 0 Then
                Exit Sub
            End If
            Select Case pTabla
                Case "vw_AVI022CAJ"
                    Dim FormTab As New frmCajas
                    FormTab.UcCajas1.Servidor = pSRV
                    FormTab.UcCajas1.BaseDeDatos = pBDD
                    FormTab.UcCajas1.NombreDeUsuario = gUsuario
                    FormTab.UcCajas1.Almacen = pAlmacen
                    FormTab.UcCajas1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCajas1.Registro = 0
                    FormTab.UcCajas1.ProcesoDeOperacion = 2
                    ' InitializeControl runs only after every property is set, so the control
                    ' starts with the mode, key and connection already in place.
                    FormTab.UcCajas1.InicializarControl()
                    FormTab.StartPosition = FormStartPosition.CenterScreen
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.Tag = Me.Tag
                    ' ShowDialog blocks until the detail form closes, so the reload on the next
                    ' line always sees the finished change.
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
                Case "vw_AVI024COT"
                    Dim FormTab As New frmCotizadores
                    FormTab.UcCotizadores1.Servidor = pSRV
                    FormTab.UcCotizadores1.BaseDeDatos = pBDD
                    FormTab.UcCotizadores1.NombreDeUsuario = gUsuario
                    FormTab.UcCotizadores1.Almacen = pAlmacen
                    FormTab.UcCotizadores1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCotizadores1.Registro = 0
                    FormTab.UcCotizadores1.ProcesoDeOperacion = 2
                    FormTab.UcCotizadores1.InicializarControl()
                    FormTab.StartPosition = FormStartPosition.CenterScreen
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.Tag = Me.Tag
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Needs at least one row and a valid gRenglon, then reads the key from column 1 of that row
    ''' and opens the matching detail form in mode 3. The current page reloads once the dialog
    ''' closes.
    ''' </summary>
    Private Sub ClickEnBotonModificar()

        Dim lRegistro As Integer = 0

        If dgvRegistros.Rows.Count > 0 Then
            If gRenglon < 0 Then
                Exit Sub
            End If

            Select Case pTabla
                Case "vw_AVI022CAJ"
                    ' Index 1 matches the second field of the query list, the Caja number; CInt
                    ' turns the cell value into the Registro key.
                    lRegistro = CInt(dgvRegistros.Item(1, gRenglon).Value)
                    Dim FormTab As New frmCajas
                    FormTab.UcCajas1.Servidor = pSRV
                    FormTab.UcCajas1.BaseDeDatos = pBDD
                    FormTab.UcCajas1.NombreDeUsuario = gUsuario
                    FormTab.UcCajas1.Almacen = pAlmacen
                    FormTab.UcCajas1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCajas1.Registro = lRegistro
                    FormTab.UcCajas1.ProcesoDeOperacion = 3
                    FormTab.UcCajas1.InicializarControl()
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.StartPosition = FormStartPosition.CenterParent
                    FormTab.Tag = Me.Tag
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
                Case "vw_AVI024COT"
                    ' Same position for quote stations, where the second field is Cotizador.
                    lRegistro = CInt(dgvRegistros.Item(1, gRenglon).Value)
                    Dim FormTab As New frmCotizadores
                    FormTab.UcCotizadores1.Servidor = pSRV
                    FormTab.UcCotizadores1.BaseDeDatos = pBDD
                    FormTab.UcCotizadores1.NombreDeUsuario = gUsuario
                    FormTab.UcCotizadores1.Almacen = pAlmacen
                    FormTab.UcCotizadores1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCotizadores1.Registro = lRegistro
                    FormTab.UcCotizadores1.ProcesoDeOperacion = 3
                    FormTab.UcCotizadores1.InicializarControl()
                    FormTab.StartPosition = FormStartPosition.CenterScreen
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.Tag = Me.Tag
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same selection rules as ClickEnBotonModificar, but the form opens in mode 7; it is the only
    ''' detail action that MostrarBotones never disables.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()

        Dim lRegistro As Integer = 0

        If dgvRegistros.Rows.Count > 0 Then
            If gRenglon < 0 Then
                Exit Sub
            End If

            Select Case pTabla
                Case "vw_AVI022CAJ"
                    lRegistro = CInt(dgvRegistros.Item(1, gRenglon).Value)
                    Dim FormTab As New frmCajas
                    FormTab.UcCajas1.Servidor = pSRV
                    FormTab.UcCajas1.BaseDeDatos = pBDD
                    FormTab.UcCajas1.NombreDeUsuario = gUsuario
                    FormTab.UcCajas1.Almacen = pAlmacen
                    FormTab.UcCajas1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCajas1.Registro = lRegistro
                    FormTab.UcCajas1.ProcesoDeOperacion = 7
                    FormTab.UcCajas1.InicializarControl()
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.StartPosition = FormStartPosition.CenterParent
                    FormTab.Tag = Me.Tag
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
                Case "vw_AVI024COT"
                    lRegistro = CInt(dgvRegistros.Item(1, gRenglon).Value)
                    Dim FormTab As New frmCotizadores
                    FormTab.UcCotizadores1.Servidor = pSRV
                    FormTab.UcCotizadores1.BaseDeDatos = pBDD
                    FormTab.UcCotizadores1.NombreDeUsuario = gUsuario
                    FormTab.UcCotizadores1.Almacen = pAlmacen
                    FormTab.UcCotizadores1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCotizadores1.Registro = lRegistro
                    FormTab.UcCotizadores1.ProcesoDeOperacion = 7
                    FormTab.UcCotizadores1.InicializarControl()
                    FormTab.StartPosition = FormStartPosition.CenterScreen
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.Tag = Me.Tag
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same selection rules as ClickEnBotonModificar, opening the form in mode 4 for the selected
    ''' key. The reload afterwards makes the grid match the database, so a row that was removed
    ''' disappears.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()

        Dim lRegistro As Integer = 0

        If dgvRegistros.Rows.Count > 0 Then
            If gRenglon < 0 Then
                Exit Sub
            End If
            Select Case pTabla
                Case "vw_AVI022CAJ"
                    lRegistro = CInt(dgvRegistros.Item(1, gRenglon).Value)
                    Dim FormTab As New frmCajas
                    FormTab.UcCajas1.Servidor = pSRV
                    FormTab.UcCajas1.BaseDeDatos = pBDD
                    FormTab.UcCajas1.NombreDeUsuario = gUsuario
                    FormTab.UcCajas1.Almacen = pAlmacen
                    FormTab.UcCajas1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCajas1.Registro = lRegistro
                    FormTab.UcCajas1.ProcesoDeOperacion = 4
                    FormTab.UcCajas1.InicializarControl()
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.StartPosition = FormStartPosition.CenterParent
                    FormTab.Tag = Me.Tag
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
                Case "vw_AVI024COT"
                    lRegistro = CInt(dgvRegistros.Item(1, gRenglon).Value)
                    Dim FormTab As New frmCotizadores
                    FormTab.UcCotizadores1.Servidor = pSRV
                    FormTab.UcCotizadores1.BaseDeDatos = pBDD
                    FormTab.UcCotizadores1.NombreDeUsuario = gUsuario
                    FormTab.UcCotizadores1.Almacen = pAlmacen
                    FormTab.UcCotizadores1.AlmacenNombre = pAlmacenNombre.Trim
                    FormTab.UcCotizadores1.Registro = lRegistro
                    FormTab.UcCotizadores1.ProcesoDeOperacion = 4
                    FormTab.UcCotizadores1.InicializarControl()
                    FormTab.StartPosition = FormStartPosition.CenterScreen
                    FormTab.WindowState = FormWindowState.Normal
                    FormTab.Tag = Me.Tag
                    FormTab.ShowDialog(Me)
                    FormTab.Dispose()
                    AccionPaginaEspecifica()
            End Select
        End If
    End Sub

End Class
