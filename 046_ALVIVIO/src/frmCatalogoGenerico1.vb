''' <summary>
''' Lists the rows of the table named in pTabla for the parent picked in cbNivel1, 50 rows at a
''' time. Each page load follows the same path: build the field list, the WHERE text and the sort
''' key, call ProcesarCatalogo, then write the page number and page count it leaves behind into
''' tbPagina and tbPaginas. The add, edit, view and delete actions open frmFamilias as a modal
''' dialog only when pTabla is "AVI008FAM", and reload the current page once it closes. The caller
''' must set the write-only properties before the form loads.
''' </summary>
Public Class frmCatalogoGenerico1

    ''' <summary>
    ''' Server and database names; they are passed unchanged to every data call on this form, both
    ''' for the parent combo and for the paged grid.
    ''' </summary>
    Private pSRV As String = ""
    Private pBDD As String = ""
    ''' <summary>
    ''' Text shown in lblNivel1. For the warehouse and movement-type parents it is also passed as
    ''' the last argument of LlenarComboDS.
    ''' </summary>
    Private pNivel1 As String = ""
    ''' <summary>
    ''' Selects which parent table fills cbNivel1. Only "AVI002ALM", "AVI004TDM" and "AVI007DEP" are
    ''' handled; any other value leaves the combo empty, so it is disabled and no page is loaded on
    ''' open.
    ''' </summary>
    Private pTablaN1 As String = ""
    ''' <summary>
    ''' Selects the column list and filter built in ArmaCamposParaConsulta and whether the edit
    ''' buttons open anything. Only "AVI008FAM" opens the family editor.
    ''' </summary>
    Private pTabla As String = ""
    ''' <summary>
    ''' Enables Nuevo, Modifica and Borrar in Load; Consultar stays enabled whatever this holds.
    ''' </summary>
    Private pMostrarBotones As Boolean = False
    ''' <summary>
    ''' True only while ConsultarTablaNivel1 refills cbNivel1, so the SelectedIndexChanged events
    ''' raised by rebinding do not start a query against a half-filled combo.
    ''' </summary>
    Private LlenandoCombos As Boolean = False

    ''' <summary>
    ''' Grid position of the last entered or double-clicked cell. The edit actions read the record
    ''' key from gRenglon, and a value of -1 (a header) makes them do nothing.
    ''' </summary>
    Private gColumna As Integer = 0
    Private gRenglon As Integer = 0

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page passed to ProcesarCatalogo on every load; the page count written into
    ''' tbPaginas depends on it.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Grid column indexes. dgv_Id is the column whose value is passed to the editor as the record
    ''' key, which matches the first field in the AVI008FAM column list.
    ''' </summary>
    Private Const dgv_Id As Integer = 0
    Private Const dgv_Descripcion As Integer = 1
    Private Const dgv_Seleccionar As Integer = 2
    Private Const dgv_Columnas As Integer = 3

    ''' <summary>
    ''' Shared helpers: combo filling and keystroke filtering, the paged catalog query, and the
    ''' three parent-table lookups used by ConsultarTablaNivel1.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oAccBDD As New clsAVI7N.clsAccesarBdD
    Private oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Private oMantDepartamentos As New clsAVI7N.clsMantDepartamentos
    Private oMantTDM As New clsALVIVIO.clsMantTiposDeMovimiento

    ''' <summary>
    ''' Setters only, with no validation. Load reads these values, so assigning them after the form
    ''' is shown has no effect until the next reload.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property Nivel1() As String
        Set(value As String)
            pNivel1 = value
        End Set
    End Property
    Public WriteOnly Property TablaN1() As String
        Set(value As String)
            pTablaN1 = value
        End Set
    End Property
    Public WriteOnly Property Tabla() As String
        Set(value As String)
            pTabla = value
        End Set
    End Property
    ''' <summary>
    ''' The string is converted to Boolean by the language's implicit conversion, so "True" or
    ''' "False" is expected; text that cannot convert throws InvalidCastException.
    ''' </summary>
    Public WriteOnly Property MostrarBotones() As String
        Set(value As String)
            pMostrarBotones = value
        End Set
    End Property

    ''' <summary>
    ''' Records the clicked cell, then runs the same path as the Modifica button. A double-click on
    ''' a header gives a RowIndex of -1, which the guard in ClickEnBotonModificar rejects.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex

        Call ClickEnBotonModificar()

    End Sub


    ''' <summary>
    ''' Keeps gRenglon and gColumna in step with keyboard and mouse movement, so the edit buttons
    ''' act on the current row, not just on the last one double-clicked.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter

        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        Call BuscarInformacion()

    End Sub

    ''' <summary>
    ''' Only the family catalog has a tutorial; for any other pTabla a click does nothing.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click

        Select Case pTabla
            Case Is = "AVI008FAM"
                Dim frmVideoTutorial As New clsVideoTutorial.clsVideoTutorial

                frmVideoTutorial.Video = "https://www.youtube.com/watch?v=sM1lYu7Yir0"
                frmVideoTutorial.VideoTutorial()

        End Select

    End Sub

    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click

        Call AccionTeclaInicio()

    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click

        Call AccionFlechaIzquierda()

    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click

        Call AccionFlechaDerecha()

    End Sub

    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click

        Call AccionTeclaFin()

    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click

        Call ClickEnBotonNuevo()

    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click

        Call ClickEnBotonBorrar()

    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        Call ClickEnBotonConsultar()

    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        Call ClickEnBotonModificar()

    End Sub

    ''' <summary>
    ''' Upper-cases any text typed into a grid cell editor, matching the upper-case search box.
    ''' EditMode is EditProgrammatically, so this runs only when code starts an edit.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing

        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If

    End Sub

    ''' <summary>
    ''' Highlights the search box while it has focus; LostFocus restores the default colour.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(sender As Object, e As EventArgs) Handles tbBuscar.GotFocus

        tbBuscar.BackColor = Color.Yellow

    End Sub

    ''' <summary>
    ''' Maps End and Home to the last and first page, and Left/Right together with the listed numpad
    ''' and page keys to the previous and next page. Enter goes to AccionTeclaIntro.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.End, Keys.NumPad1

                Call AccionTeclaFin()

            Case Keys.Home, Keys.NumPad7

                Call AccionTeclaInicio()

            Case Keys.Left, Keys.NumPad4, Keys.PageUp, Keys.NumPad9

                Call AccionFlechaIzquierda()

            Case Keys.Right, Keys.NumPad6, Keys.PageDown, Keys.NumPad3

                Call AccionFlechaDerecha()

            Case Keys.Enter

                Call AccionTeclaIntro(True)

        End Select


    End Sub

    ''' <summary>
    ''' Enter in the search box runs a server-side search from page 1. Plain typing only filters the
    ''' rows already loaded, through TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbBuscar.KeyPress

        If e.KeyChar = Chr(13) Then
            Call BuscarInformacion()
        End If


    End Sub

    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress

        Dim Teclas As Short
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        If e.KeyChar = Chr(13) Then

            lPagina = 0
            lPaginas = 0

            If IsNumeric(tbPagina.Text) = True Then
                lPagina = tbPagina.Text
            End If

            If IsNumeric(tbPaginas.Text) = True Then
                lPaginas = tbPaginas.Text
            End If

            If lPagina > 0 Then
                If lPagina > lPaginas Then
                    tbPagina.Text = lPaginas
                End If
            Else
                tbPagina.Text = 1
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Call AccionPaginaEspecifica()

            Me.Cursor = Cursors.Default
            Application.DoEvents()

        Else

            Teclas = Asc(UCase(e.KeyChar))

            Teclas = oProcGenerales.SoloNumeros(Teclas, False)

            If Teclas = 0 Then
                e.Handled = True
            End If

        End If


    End Sub

    ''' <summary>
    ''' Order matters here: the label is set, the combo is filled with events suppressed, the first
    ''' item is selected, and only when a parent exists is page 1 loaded. The button states are
    ''' applied last, from MostrarBotones.
    ''' </summary>
    Private Sub frmCatalogoGenerico1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblNivel1.Text = pNivel1.Trim

        Call LlenarCombos()

        Call InicializarCombos()

        ' With no parent rows there is no SelectedValue to build a WHERE clause from, so the grid
        ' is left empty.
        If cbNivel1.Items.Count > 0 Then
            tbPagina.Text = "1"
            Call AccionTeclaInicio()
        End If

        btnBorrar.Enabled = pMostrarBotones
        btnModificar.Enabled = pMostrarBotones
        btnNuevo.Enabled = pMostrarBotones

    End Sub

    Private Sub tbBuscar_LostFocus(sender As Object, e As EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = System.Windows.Forms.Control.DefaultBackColor
    End Sub

    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown

        Select Case e.KeyCode

            Case Keys.NumPad5

            Case Keys.Left, Keys.NumPad4

            Case Keys.Right, Keys.NumPad6

            Case Keys.Home, Keys.NumPad7

            Case Keys.End, Keys.NumPad1

            Case Keys.PageUp

            Case Keys.PageDown

            Case Keys.Enter

            Case Else

                If e.IsInputKey = True Then
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Same bookkeeping as CellEnter. RowEnter also fires when the grid is rebound, so gRenglon
    ''' follows the first row of a freshly loaded page.
    ''' </summary>
    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter

        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex

    End Sub

    ''' <summary>
    ''' Picking another parent restarts at page 1, because the old page number may not exist under
    ''' the new parent.
    ''' </summary>
    Private Sub cbNivel1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbNivel1.SelectedIndexChanged

        If LlenandoCombos = False Then

            tbPagina.Text = "1"
            Call AccionTeclaInicio()

        End If

    End Sub

    ''' <summary>
    ''' A hidden trigger: writing "A" into this box reloads the page shown in tbPagina. Clearing it
    ''' afterwards raises TextChanged again, but the empty text does not match "A", so it does not
    ''' loop.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(sender As Object, e As EventArgs) Handles tbActualizar.TextChanged

        If tbActualizar.Text.Trim = "A" Then
            Call AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Runs on every keystroke and filters only the rows of the current page, without a database
    ''' call.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbBuscar.TextChanged

        Call FiltrarGrid()

    End Sub


    ''' <summary>
    ''' Builds the three query fragments for pTabla, using the combo's SelectedValue as the parent
    ''' key. Search text that parses as a whole number becomes an exact key match; anything else
    ''' becomes a LIKE on Descripcion. For an unknown pTabla the ByRef arguments stay Nothing.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String,
                                        ByRef Condiciones As String,
                                        ByRef OrdenadoPor As String)



        ' Holds the parsed search key. NumberStyles.Integer allows surrounding blanks and a
        ' leading sign, so " -7 " parses to -7.
        Dim lClave As Long = 0

        Select Case pTabla
            Case Is = "AVI005CDM"

                Campos = "[Concepto de movimiento]," & _
                         "[Descripcion]," & _
                         "[Cuenta]," & _
                         "[Sub cuenta]," & _
                         "[Sub sub cuenta]," & _
                         "[Usuario]," & _
                         "[Fecha de actualizacion]"

                ' The parent key is placed straight into the text, so for parent 3 the clause
                ' starts "[Tipo de movimiento] = 3".
                Condiciones = "[Tipo de movimiento] = " & cbNivel1.SelectedValue

                ' Example: search "25" gives "[Tipo de movimiento] = 3 and [Concepto de
                ' movimiento] = 25". Invariant culture keeps the number free of group separators.
                If Long.TryParse(tbBuscar.Text.Trim, Global.System.Globalization.NumberStyles.Integer, Global.System.Globalization.CultureInfo.InvariantCulture, lClave) = True Then

                    Condiciones = Condiciones & " and "
                    Condiciones = Condiciones & "[Concepto de movimiento] = " & lClave.ToString(Global.System.Globalization.CultureInfo.InvariantCulture)

                Else

                    Condiciones = Condiciones & " and "
                    ' Single quotes are doubled so the text stays inside the SQL literal: O'HARA
                    ' becomes like '%O''HARA%'. An empty search box gives like '%%', which does
                    ' not exclude any non-null description.
                    Condiciones = Condiciones & "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"

                End If

                OrdenadoPor = "Descripcion"

            ' Families are listed under a department. The key search matches Familia; otherwise
            ' the same Descripcion LIKE is used.
            Case Is = "AVI008FAM"

                Campos = "[Familia]," & _
                         "[Descripcion]," & _
                         "[Observaciones]," & _
                         "[Usuario]," & _
                         "[Fecha de actualizacion]"

                Condiciones = "Departamento = " & cbNivel1.SelectedValue

                If Long.TryParse(tbBuscar.Text.Trim, Global.System.Globalization.NumberStyles.Integer, Global.System.Globalization.CultureInfo.InvariantCulture, lClave) = True Then

                    Condiciones = Condiciones & " and "
                    Condiciones = Condiciones & "Familia = " & lClave.ToString(Global.System.Globalization.CultureInfo.InvariantCulture)

                Else

                    Condiciones = Condiciones & " and "
                    Condiciones = Condiciones & "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"

                End If

                OrdenadoPor = "Descripcion"

            ' Cash registers are listed under a warehouse. A numeric search matches Caja within
            ' that warehouse.
            Case Is = "AVI022CAJ"

                Campos = "[Almacen],[Caja],[Descripcion],[Imprimir ticket],[Membrete],[Leyenda],[Mostrar codigo de producto],[Ticket58],[Ticket80],[Usar consecutivo general]," &
                         "[Letra de facturas],[Consecutivo de facturas],[Letra de complementos de pago],[Consecutivo de complementos de pago],[Letra de notas de credito],[Consecutivo de notas de credito]," &
                         "[Letra de traslados],[Consecutivo de traslados],[Letra de retenciones],[Consecutivo de retenciones],[Usuario],[FechaDeActualizacion]"

                Condiciones = "Almacen = " & cbNivel1.SelectedValue

                If Long.TryParse(tbBuscar.Text.Trim, Global.System.Globalization.NumberStyles.Integer, Global.System.Globalization.CultureInfo.InvariantCulture, lClave) = True Then

                    Condiciones = Condiciones & " and "
                    Condiciones = Condiciones & "Caja = " & lClave.ToString(Global.System.Globalization.CultureInfo.InvariantCulture)

                Else

                    Condiciones = Condiciones & " and "
                    Condiciones = Condiciones & "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"

                End If

                OrdenadoPor = "Descripcion"

        End Select


    End Sub

    ''' <summary>
    ''' Loads the parent rows for pTablaN1 and binds them to cbNivel1. A combo is rebound only when
    ''' the expected table exists and has rows, so an empty result keeps whatever the combo held
    ''' before.
    ''' </summary>
    Private Sub ConsultarTablaNivel1()

        Dim DS As DataSet = Nothing

        Select Case pTablaN1

            Case Is = "AVI002ALM"

                DS = oMantAlmacenes.ConsultaAlmacenesPorNumeroDS(pBDD, pSRV)

                If DS.Tables.Contains("Almacenes") = True Then
                    If DS.Tables("Almacenes").Rows.Count > 0 Then

                        ' The DataSource is cleared before Items.Clear because Windows Forms does
                        ' not allow clearing Items while a DataSource is bound.
                        cbNivel1.DataSource = Nothing
                        cbNivel1.Items.Clear()

                        Call oProcGenerales.LlenarComboDS(cbNivel1, DS.Tables("Almacenes"), _
                                                                    "Nombre", pNivel1)

                    End If
                End If

            Case Is = "AVI004TDM" 'Consultar Tipos de movimiento

                DS = oMantTDM.DSConsultaTipoDeMovimientoPorNombre(pBDD, pSRV)

                If DS.Tables.Contains("TdM") = True Then
                    If DS.Tables("TdM").Rows.Count > 0 Then
                        cbNivel1.DataSource = Nothing
                        cbNivel1.Items.Clear()

                        Call oProcGenerales.LlenarComboDS(cbNivel1, DS.Tables("TdM"), _
                                                                    "Descripcion", pNivel1)

                    End If
                End If

            Case Is = "AVI007DEP"

                DS = oMantDepartamentos.ConsultaDepartamentosPorNombreDS(pBDD, pSRV)

                If DS.Tables.Contains("Departamentos") = True Then
                    If DS.Tables("Departamentos").Rows.Count > 0 Then

                        cbNivel1.DataSource = Nothing
                        cbNivel1.Items.Clear()

                        ' For departments the last argument is the fixed text "Departamento", not
                        ' pNivel1 as in the other two branches.
                        Call oProcGenerales.LlenarComboDS(cbNivel1, DS.Tables("Departamentos"), _
                                                                    "Descripcion", "Departamento")

                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Hides the rows whose second column does not contain the search text, or shows all rows when
    ''' the box is blank. The match is case-sensitive, and the box upper-cases what is typed, so
    ''' descriptions are matched against upper-case text.
    ''' </summary>
    Private Sub FiltrarGrid()

        If tbBuscar.Text.Trim > "" Then

            ' The grid is hidden while rows change visibility, so it repaints once at the end and
            ' not once per row.
            dgvRegistros.Visible = False
            For i As Integer = 0 To Me.dgvRegistros.Rows.Count - 1
                ' Cells whose value is empty or not text make Contains fail; the exception is
                ' swallowed, and that row keeps its current visibility. CurrentCell is cleared
                ' before hiding because a DataGridView cannot hide the row holding the current
                ' cell.
                Try
                    'Validamos que el dato buscado esté contenido en la descripción del renglon
                    If dgvRegistros(1, i).Value.Contains(tbBuscar.Text.Trim) Then
                        'Si encontramos el dato mostramos la fila
                        dgvRegistros.Rows(i).Visible = True
                    Else
                        'En el caso de que ya hayamos mostrado una fila 
                        'y se cometa un error al borrar el filtro borrar el renglon anterior
                        dgvRegistros.CurrentCell = Nothing
                        'si NO se encuentra el dato escondemos la fila
                        dgvRegistros.Rows(i).Visible = False
                    End If
                Catch ex As Exception

                End Try
            Next

            ' The grid is shown again after the loop ends, even when every row is hidden.
            dgvRegistros.Visible = True

        Else

            ' A blank search box makes every row on the page visible again.
            For i As Integer = 0 To Me.dgvRegistros.Rows.Count - 1
                Try

                    dgvRegistros.Rows(i).Visible = True

                Catch ex As Exception

                End Try
            Next


        End If


    End Sub

    ''' <summary>
    ''' Selects the first parent when one exists; an empty combo is disabled.
    ''' </summary>
    Private Sub InicializarCombos()

        If cbNivel1.Items.Count > 0 Then

            cbNivel1.SelectedIndex = 0
            cbNivel1.Enabled = True

        Else

            cbNivel1.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Raises the LlenandoCombos flag around the refill so cbNivel1_SelectedIndexChanged skips its
    ''' reload. InicializarCombos runs after the flag is lowered.
    ''' </summary>
    Private Sub LlenarCombos()

        LlenandoCombos = True

        Call ConsultarTablaNivel1()

        LlenandoCombos = False

    End Sub

    ''' <summary>
    ''' Reloads the page number typed in tbPagina with the current search and parent. It runs after
    ''' each editor dialog and on the tbActualizar trigger, so the user stays on the same page.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()

        Dim lPaginaCalculada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrderBy As Object = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Text that is not numeric leaves the request at page 0. The page is passed to
        ' ProcesarCatalogo as given, with no clamping here.
        If IsNumeric(tbPagina.Text) = True Then
            lPaginaCalculada = tbPagina.Text.Trim
        End If

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Call ArmaCamposParaConsulta(Campos, Condiciones, OrderBy)

        ' Fills dgvRegistros directly. The page and page-count variables are read back afterwards,
        ' so whatever the call leaves in them is what the text boxes show.
        Call oAccBDD.ProcesarCatalogo(pSRV,
                                        pBDD,
                                        pTabla,
                                        Campos,
                                        Condiciones,
                                        OrderBy,
                                        dgvRegistros,
                                        lPaginaCalculada,
                                        lTamañoDePagina,
                                        lPaginas)

        tbPagina.Text = lPaginaCalculada
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Always asks for page 1 and ignores tbPagina; it is used on open, after a parent change and
    ''' for a new search.
    ''' </summary>
    Private Sub AccionTeclaInicio()

        Dim lPaginaCalculada As Integer = 1
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrderBy As Object = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Call ArmaCamposParaConsulta(Campos, Condiciones, OrderBy)

        Call oAccBDD.ProcesarCatalogo(pSRV,
                                        pBDD,
                                        pTabla,
                                        Campos,
                                        Condiciones,
                                        OrderBy,
                                        dgvRegistros,
                                        lPaginaCalculada,
                                        lTamañoDePagina,
                                        lPaginas)

        tbPagina.Text = lPaginaCalculada
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Asks for the page number currently shown in tbPaginas, i.e. the last page known from the
    ''' previous load. For example, with tbPaginas "8" it requests page 8; when tbPaginas is blank
    ''' the request is page 0.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Dim lPaginaCalculada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrderBy As Object = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Integer.TryParse with the current culture reads the count. The next check only lowers
        ' the page when it exceeds that same count.
        If IsNumeric(tbPaginas.Text) = True Then
            Integer.TryParse(tbPaginas.Text, lPaginaCalculada)
        End If

        If IsNumeric(tbPaginas.Text) = True AndAlso lPaginaCalculada > Integer.Parse(tbPaginas.Text.Trim) Then
            lPaginaCalculada = Integer.Parse(tbPaginas.Text.Trim)
        End If

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Call ArmaCamposParaConsulta(Campos, Condiciones, OrderBy)

        Call oAccBDD.ProcesarCatalogo(pSRV,
                                        pBDD,
                                        pTabla,
                                        Campos,
                                        Condiciones,
                                        OrderBy,
                                        dgvRegistros,
                                        lPaginaCalculada,
                                        lTamañoDePagina,
                                        lPaginas)


        tbPagina.Text = lPaginaCalculada
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Previous page: the shown page minus one, never below 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Dim lPaginaCalculada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrderBy As Object = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPaginaCalculada)
        End If

        ' For example, "4" becomes 3; "1" becomes 0 and is raised to 1; non-numeric text becomes
        ' -1 and is also raised to 1.
        lPaginaCalculada -= 1

        If lPaginaCalculada < 1 Then
            lPaginaCalculada = 1
        End If

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Call ArmaCamposParaConsulta(Campos, Condiciones, OrderBy)

        Call oAccBDD.ProcesarCatalogo(pSRV,
                                        pBDD,
                                        pTabla,
                                        Campos,
                                        Condiciones,
                                        OrderBy,
                                        dgvRegistros,
                                        lPaginaCalculada,
                                        lTamañoDePagina,
                                        lPaginas)

        tbPagina.Text = lPaginaCalculada
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Next page: the shown page plus one, capped at the page count held in tbPaginas.
    ''' </summary>
    Private Sub AccionFlechaDerecha()

        Dim lPaginaCalculada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrderBy As Object = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPaginaCalculada)
        End If

        ' For example, with page "3" of "5" the request is 4; on page "5" it becomes 6 and is
        ' capped back to 5.
        lPaginaCalculada += 1

        If IsNumeric(tbPaginas.Text) = True Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If

        ' A blank or non-numeric tbPaginas leaves lPaginas at 0, so the cap pulls the request down
        ' to 0.
        If lPaginaCalculada > lPaginas Then
            lPaginaCalculada = lPaginas
        End If

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Call ArmaCamposParaConsulta(Campos, Condiciones, OrderBy)

        Call oAccBDD.ProcesarCatalogo(pSRV,
                                        pBDD,
                                        pTabla,
                                        Campos,
                                        Condiciones,
                                        OrderBy,
                                        dgvRegistros,
                                        lPaginaCalculada,
                                        lTamañoDePagina,
                                        lPaginas)

        tbPagina.Text = lPaginaCalculada
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()


    End Sub

    Private Sub AccionTeclaIntro(Esconder As Boolean)

    End Sub

    ''' <summary>
    ''' Resets tbPagina to 1 before querying, because the new filter may have fewer pages than the
    ''' one being viewed.
    ''' </summary>
    Private Sub BuscarInformacion()

        tbPagina.Text = "1"

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Call AccionTeclaInicio()

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Opens the family editor for a new record under the selected department. Registro is 0
    ''' because no grid row supplies a key; the list is reloaded after the dialog closes, whatever
    ''' the user did in it.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()

        If dgvRegistros.Rows.Count >= 0 AndAlso gRenglon >= 0 Then
            '///////////////////////////////////////////////////////////////////
            'Mandamos a llamar la captura Familia
            If pTabla = "AVI008FAM" Then
                Dim frmCapturaFamilia As New frmFamilias

                frmCapturaFamilia.UcFamilias1.Servidor = pSRV
                frmCapturaFamilia.UcFamilias1.BaseDeDatos = pBDD
                frmCapturaFamilia.UcFamilias1.NombreDeUsuario = gUsuario
                frmCapturaFamilia.UcFamilias1.Departamento = cbNivel1.SelectedValue
                frmCapturaFamilia.UcFamilias1.DepartamentoDescripcion = cbNivel1.Text.Trim()
                ' Each action sends a different ProcesoDeOperacion with otherwise the same setup:
                ' 2 here, 3 for Modifica, 7 for Consultar and 4 for Borrar.
                frmCapturaFamilia.UcFamilias1.Registro = 0
                frmCapturaFamilia.UcFamilias1.ProcesoDeOperacion = 2
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                frmCapturaFamilia.UcFamilias1.InicializarControl()
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                frmCapturaFamilia.StartPosition = FormStartPosition.CenterScreen
                frmCapturaFamilia.WindowState = FormWindowState.Normal
                frmCapturaFamilia.Tag = Me.Tag
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                frmCapturaFamilia.ShowDialog(Me)
                frmCapturaFamilia.Dispose()

                'Actualizamos los registros del grid    
                Call AccionPaginaEspecifica()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the family editor on the row in gRenglon, keyed by the value in column dgv_Id, then
    ''' reloads the current page so the change appears. It requires at least one row and a row index
    ''' other than a header.
    ''' </summary>
    Private Sub ClickEnBotonModificar()

        Dim lRegistro As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Select Case pTabla
                Case Is = "AVI008FAM"

                    ' The cell value is converted to Integer on assignment; an empty cell raises a
                    ' conversion error, since nothing here catches it.
                    lRegistro = dgvRegistros(dgv_Id, gRenglon).Value

                    Dim frmCapturaFamilia As New frmFamilias


                    frmCapturaFamilia.UcFamilias1.Servidor = pSRV
                    frmCapturaFamilia.UcFamilias1.BaseDeDatos = pBDD
                    frmCapturaFamilia.UcFamilias1.NombreDeUsuario = gUsuario
                    frmCapturaFamilia.UcFamilias1.Departamento = cbNivel1.SelectedValue
                    frmCapturaFamilia.UcFamilias1.DepartamentoDescripcion = cbNivel1.Text.Trim()
                    frmCapturaFamilia.UcFamilias1.Registro = lRegistro
                    frmCapturaFamilia.UcFamilias1.ProcesoDeOperacion = 3
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.UcFamilias1.InicializarControl()
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.WindowState = FormWindowState.Normal
                    ' Unlike Nuevo, the dialog is centred on this form. The form's Tag is passed
                    ' on to the editor unchanged.
                    frmCapturaFamilia.StartPosition = FormStartPosition.CenterParent
                    frmCapturaFamilia.Tag = Me.Tag
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.ShowDialog(Me)
                    frmCapturaFamilia.Dispose()

                    'Actualizamos los registros del grid    
                    Call AccionPaginaEspecifica()

            End Select
        End If

    End Sub


    ''' <summary>
    ''' Same flow as Modifica with the view operation code. The page is still reloaded after the
    ''' dialog closes.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()

        Dim lRegistro As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Select Case pTabla
                Case Is = "AVI008FAM"

                    lRegistro = dgvRegistros(dgv_Id, gRenglon).Value
                    '///////////////////////////////////////////////////////////////////
                    'Mandamos a llamar la captura Familia
                    Dim frmCapturaFamilia As New frmFamilias


                    frmCapturaFamilia.UcFamilias1.Servidor = pSRV
                    frmCapturaFamilia.UcFamilias1.BaseDeDatos = pBDD
                    frmCapturaFamilia.UcFamilias1.NombreDeUsuario = gUsuario
                    frmCapturaFamilia.UcFamilias1.Departamento = cbNivel1.SelectedValue
                    frmCapturaFamilia.UcFamilias1.DepartamentoDescripcion = cbNivel1.Text.Trim()
                    frmCapturaFamilia.UcFamilias1.Registro = lRegistro
                    frmCapturaFamilia.UcFamilias1.ProcesoDeOperacion = 7
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.UcFamilias1.InicializarControl()
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.WindowState = FormWindowState.Normal
                    frmCapturaFamilia.StartPosition = FormStartPosition.CenterParent
                    frmCapturaFamilia.Tag = Me.Tag
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.ShowDialog(Me)
                    frmCapturaFamilia.Dispose()

                    'Actualizamos los registros del grid    
                    Call AccionPaginaEspecifica()

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Same flow as Modifica, passing the delete operation code. Any confirmation and the delete
    ''' itself happen inside the editor; reloading the page afterwards drops the removed row from
    ''' the grid.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()

        Dim lRegistro As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Select Case pTabla
                Case Is = "AVI008FAM"

                    lRegistro = dgvRegistros(dgv_Id, gRenglon).Value

                    Dim frmCapturaFamilia As New frmFamilias


                    frmCapturaFamilia.UcFamilias1.Servidor = pSRV
                    frmCapturaFamilia.UcFamilias1.BaseDeDatos = pBDD
                    frmCapturaFamilia.UcFamilias1.NombreDeUsuario = gUsuario
                    frmCapturaFamilia.UcFamilias1.Departamento = cbNivel1.SelectedValue
                    frmCapturaFamilia.UcFamilias1.DepartamentoDescripcion = cbNivel1.Text.Trim()
                    frmCapturaFamilia.UcFamilias1.Registro = lRegistro
                    frmCapturaFamilia.UcFamilias1.ProcesoDeOperacion = 4
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.UcFamilias1.InicializarControl()
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.WindowState = FormWindowState.Normal
                    frmCapturaFamilia.StartPosition = FormStartPosition.CenterParent
                    frmCapturaFamilia.Tag = Me.Tag
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    frmCapturaFamilia.ShowDialog(Me)
                    frmCapturaFamilia.Dispose()

                    'Actualizamos los registros del grid    
                    Call AccionPaginaEspecifica()

            End Select
        End If

    End Sub

End Class
