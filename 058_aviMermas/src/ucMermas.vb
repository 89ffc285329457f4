Option Explicit On

Public Class ucMermas
    ''' <summary>
    ''' Set only through the write-only properties below and passed unchanged to every
    ''' ProcesarCatalogo call and to every dialog this control opens; pSRV gets the same treatment.
    ''' </summary>
    Dim pBDD As String = Nothing
    Dim pSRV As String = Nothing
    ''' <summary>
    ''' Starts as an empty DataSet until the host assigns DGyCP; this control never reads it and
    ''' only hands it on to the dialogs.
    ''' </summary>
    Dim pDGyCP As New DataSet
    ''' <summary>
    ''' Source queried by every paging method; the column names built in ArmaCamposParaConsulta must
    ''' exist in it for the query to succeed.
    ''' </summary>
    Dim pTabla As String = "vw_AVI018MMA"
    ''' <summary>
    ''' Kept only to pass on to the dialogs; the list query never filters by it, since the warehouse
    ''' filter comes from numeric search text instead.
    ''' </summary>
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pUsuario As String = Nothing
    ''' <summary>
    ''' Last cell position reported by CellEnter, RowEnter or CellDoubleClick; gRenglon chooses the
    ''' row whose column 0 supplies the Id for view, edit and delete.
    ''' </summary>
    Dim gColumna As Integer = 0
    Dim gRenglon As Integer = 0
    Dim lPagina As Integer = 1
    ''' <summary>
    ''' Page size sent with every ProcesarCatalogo call.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Column indexes into dgvRegistros; FiltrarGrid reads the cell at dgv_Descripcion in each row
    ''' to match the search text.
    ''' </summary>
    Const dgv_Id As Integer = 0
    Const dgv_Descripcion As Integer = 4
    Const dgv_Seleccionar As Integer = 2
    Const dgv_Columnas As Integer = 3
    ''' <summary>
    ''' Supplies SoloNumeros, which screens keystrokes typed into tbPagina.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Runs the paged query and fills dgvRegistros; every page change and reload goes through its
    ''' ProcesarCatalogo, which also reports the total page count in its last argument.
    ''' </summary>
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD
    ''' <summary>
    ''' These write-only inputs must be set before the control loads, because Load queries at once
    ''' with pSRV and pBDD and swallows any failure.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(Value As String)
            pUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' Records the clicked cell and opens the edit dialog for that row; a header double-click gives
    ''' RowIndex -1, which the gRenglon &gt;= 0 test in ClickEnBotonModificar turns into no action.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' Keeps gRenglon current as the user moves through the grid, so the buttons act on the row
    ''' that holds focus.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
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
    ''' Forces text typed into a grid cell editor to upper case, matching tbBuscar's
    ''' CharacterCasing; with EditMode set to EditProgrammatically this only applies when code
    ''' begins an edit.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    ''' <summary>
    ''' Yellow marks the search box while it has focus; LostFocus restores the default colour.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(sender As Object, e As EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Keyboard paging for the whole control: End and NumPad1 jump to the last page, Home and
    ''' NumPad7 to the first, PageUp, Left, NumPad4 and NumPad9 go back a page, PageDown, Right,
    ''' NumPad3 and NumPad6 go forward.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1
                AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()
            Case Keys.PageUp, Keys.Left, Keys.NumPad4, Keys.NumPad9
                AccionFlechaIzquierda()
            Case Keys.PageDown, Keys.Right, Keys.NumPad3, Keys.NumPad6
                AccionFlechaDerecha()
            Case Keys.Return
                AccionTeclaIntro(True)
            Case Keys.NumPad2, Keys.NumPad5, Keys.NumPad8, Keys.Up
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the search box reruns the server query from page 1 with the typed text, whereas
    ''' typing alone only filters the rows already loaded.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            BuscarInformacion()
        End If
    End Sub

    ''' <summary>
    ''' On Return the typed page number is clamped to the known page range and the list is reloaded;
    ''' any other key is filtered so only digits reach the box.
    ''' </summary>
    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress
        Dim lPaginaActual As Integer
        Dim lPaginas As Integer
        Dim sKey As Int16
        If e.KeyChar = ChrW(Keys.Return) Then
            lPaginaActual = 0
            lPaginas = 0
            If IsNumeric(tbPagina.Text) Then
                lPaginaActual = CInt(tbPagina.Text)
            End If

            If IsNumeric(tbPaginas.Text) Then
                lPaginas = CInt(tbPaginas.Text)
            End If

            ' A page above the total is lowered to the total, e.g. 9 typed with 5 pages becomes 5;
            ' zero, a negative number or non-numeric text becomes 1.
            If lPaginaActual > 0 Then
                If lPaginaActual > lPaginas Then tbPagina.Text = CStr(lPaginas)
            Else
                tbPagina.Text = CStr(1)
            End If

            ' DoEvents lets the wait cursor paint before the blocking query starts.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            AccionPaginaEspecifica()
            Cursor = Cursors.Default
            Application.DoEvents()
            Exit Sub
        End If

        ' SoloNumeros receives the upper-cased character code; a returned 0 marks the key Handled
        ' so it never reaches the text box.
        sKey = CShort(Asc(UCase(e.KeyChar)))
        sKey = oProcGenerales.SoloNumeros(sKey, False)
        If sKey = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Starts on page 1; an exception from this first query is shown, leaving the grid empty
    ''' and the page boxes unchanged.
    ''' </summary>
    Private Sub frmCatalogoGenerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tbPagina.Text = CStr(1)
            AccionTeclaInicio()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub tbBuscar_LostFocus(sender As Object, e As EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = Control.DefaultBackColor
    End Sub

    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.NumPad4, Keys.NumPad1
            Case Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.Left, Keys.Right, Keys.Return, Keys.PageDown, Keys.PageUp, Keys.End, Keys.Home
        End Select
    End Sub

    ''' <summary>
    ''' Same bookkeeping as CellEnter, so a row change through keyboard or code also updates the
    ''' selected row.
    ''' </summary>
    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex

    End Sub

    ''' <summary>
    ''' This hidden, disabled box works as a refresh signal: setting its Text to "A" (surrounding
    ''' spaces ignored) reloads the current page. Clearing it afterwards fires TextChanged again,
    ''' but empty text fails the test, so nothing loops.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(sender As Object, e As EventArgs) Handles tbActualizar.TextChanged
        If tbActualizar.Text.Trim = "A" Then
            AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Filters only the rows already loaded, without a server query; the server search runs only on
    ''' Enter or the search button.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' Builds the three query pieces shared by every paging method. Numeric search text filters by
    ''' warehouse number, e.g. "12" gives Almacen = 12; other text becomes a LIKE on Descripcion
    ''' with single quotes doubled, so CAJA'S becomes '%CAJA''S%'. Empty text is not numeric and
    ''' yields like '%%', and results are always ordered by Fecha.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Me.Text = "MERMAS"
        ' IdMermaE must stay the first column because the view, edit and delete methods read the
        ' record Id from column 0; the aliases only rename grid headers.
        Campos = "[IdMermaE]," _
                    & "[Almacen]," _
                    & "TRIM([AlmacenNombre]) as [Almacen nombre]," _
                    & "[Fecha]," _
                    & "TRIM([Descripcion]) as Descripcion," _
                    & "TRIM([TipoDeMerma]) as [TipoDeMerma]," _
                    & "TRIM([TipoDeMermaDescripcion]) as [T.de M. Descripcion]," _
                    & "[Usuario]," _
                    & "[FechaDeActualizacion]"
        If IsNumeric(tbBuscar.Text.Trim) Then
            Condiciones = "Almacen = " & CLng(tbBuscar.Text)
        Else
            Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
        End If
        OrdenadoPor = "[Fecha]"
    End Sub

    ''' <summary>
    ''' Hides loaded rows whose cell at dgv_Descripcion does not contain the trimmed search text,
    ''' with a case-sensitive match; empty search text makes every row visible again.
    ''' </summary>
    Private Sub FiltrarGrid()
        If tbBuscar.Text.Trim > "" Then
            ' The grid is hidden during the loop so it is not redrawn after each row change.
            dgvRegistros.Visible = False
            For i As Integer = 0 To dgvRegistros.Rows.Count - 1
                Try
                    If dgvRegistros.Item(dgv_Descripcion, i).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvRegistros.Rows(i).Visible = True
                    Else
                        ' The grid refuses to hide the row that holds the current cell, so the
                        ' current cell is cleared before a row is hidden.
                        dgvRegistros.CurrentCell = Nothing
                        dgvRegistros.Rows(i).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next
            dgvRegistros.Visible = True
        Else
            For i As Integer = 0 To dgvRegistros.Rows.Count - 1
                Try
                    dgvRegistros.Rows(i).Visible = True
                Catch ex As Exception
                End Try
            Next
        End If

    End Sub

    ''' <summary>
    ''' Reloads the page number shown in tbPagina with the current search, so records stay on the
    ''' same page after a dialog closes; non-numeric text sends page 0.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaPeticionada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        If IsNumeric(tbPagina.Text) Then
            lPaginaPeticionada = CInt(tbPagina.Text.Trim)
        End If

        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV _
                                 , pBDD _
                                 , pTabla _
                                 , Campos _
                                 , Condiciones _
                                 , OrdenadoPor _
                                 , dgvRegistros _
                                 , lPaginaPeticionada _
                                 , lTamañoDePagina _
                                 , lPaginas)
        ' Whatever page and total ProcesarCatalogo leaves in its arguments is written back,
        ' keeping both boxes in step with the rows shown.
        tbPagina.Text = CStr(lPaginaPeticionada)
        tbPaginas.Text = CStr(lPaginas)
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always requests page 1 with the current search; Load, the search button and Enter in the
    ''' search box all reload through here.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaPeticionada As Integer = 1
        Dim lPaginas As Integer = 0
        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV _
                                 , pBDD _
                                 , pTabla _
                                 , Campos _
                                 , Condiciones _
                                 , OrdenadoPor _
                                 , dgvRegistros _
                                 , lPaginaPeticionada _
                                 , lTamañoDePagina _
                                 , lPaginas)
        tbPagina.Text = CStr(lPaginaPeticionada)
        tbPaginas.Text = CStr(lPaginas)
        Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Requests the last page, using the total shown in tbPaginas as the page number, e.g. a total
    ''' of 7 requests page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaPeticionada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPaginaPeticionada)
        If IsNumeric(tbPaginas.Text) AndAlso lPaginaPeticionada > Integer.Parse(tbPaginas.Text.Trim) Then lPaginaPeticionada = Integer.Parse(tbPaginas.Text.Trim)

        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV _
                                 , pBDD _
                                 , pTabla _
                                 , Campos _
                                 , Condiciones _
                                 , OrdenadoPor _
                                 , dgvRegistros _
                                 , lPaginaPeticionada _
                                 , lTamañoDePagina _
                                 , lPaginas)
        tbPagina.Text = CStr(lPaginaPeticionada)
        tbPaginas.Text = CStr(lPaginas)
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Previous page, never below 1: page 4 becomes 3, page 1 stays 1, and non-numeric tbPagina
    ''' counts as 0 and also ends at 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaPeticionada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPaginaPeticionada)
        lPaginaPeticionada = lPaginaPeticionada - 1
        If lPaginaPeticionada < 1 Then lPaginaPeticionada = 1

        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV _
                                 , pBDD _
                                 , pTabla _
                                 , Campos _
                                 , Condiciones _
                                 , OrdenadoPor _
                                 , dgvRegistros _
                                 , lPaginaPeticionada _
                                 , lTamañoDePagina _
                                 , lPaginas)
        tbPagina.Text = CStr(lPaginaPeticionada)
        tbPaginas.Text = CStr(lPaginas)
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Next page, capped at the total in tbPaginas: page 2 of 3 becomes 3 and page 3 of 3 stays 3;
    ''' with no total shown the cap is 0, so page 0 is requested.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaPeticionada As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPaginaPeticionada)
        lPaginaPeticionada = lPaginaPeticionada + 1

        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPaginas)
        If lPaginaPeticionada > lPaginas Then lPaginaPeticionada = lPaginas

        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV _
                                 , pBDD _
                                 , pTabla _
                                 , Campos _
                                 , Condiciones _
                                 , OrdenadoPor _
                                 , dgvRegistros _
                                 , lPaginaPeticionada _
                                 , lTamañoDePagina _
                                 , lPaginas)
        tbPagina.Text = CStr(lPaginaPeticionada)
        tbPaginas.Text = CStr(lPaginas)
        Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub

    ''' <summary>
    ''' Resets the page box to 1 before querying, so a new search never starts on a page beyond its
    ''' own result count.
    ''' </summary>
    Private Sub BuscarInformacion()

        tbPagina.Text = CStr(1)
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        AccionTeclaInicio()
        Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Opens frmMermaMBC modally for the selected row with ProcesoDeOperacion 4 and passes on the
    ''' host's server, database, DataSet, warehouse and user. InicializarControl runs only after
    ''' every property is assigned, and once the dialog closes the current page is reloaded so the
    ''' grid reflects the change.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim Id As Integer = 0
        ' Needs at least one row and a row index from the grid events; a header position leaves -1
        ' and nothing opens.
        If dgvRegistros.Rows.Count > 0 And gRenglon >= 0 Then
            Id = CInt(dgvRegistros.Item(0, gRenglon).Value)
            Dim pForma As New frmMermaMBC
            pForma.Text = "MERMAS"
            pForma.UcMermaMBC1.Servidor = pSRV
            pForma.UcMermaMBC1.BaseDeDatos = pBDD
            pForma.UcMermaMBC1.DGyCP = pDGyCP
            pForma.UcMermaMBC1.Almacen = pAlmacen
            pForma.UcMermaMBC1.AlmacenNombre = pAlmacenNombre
            pForma.UcMermaMBC1.Usuario = pUsuario
            pForma.UcMermaMBC1.Registro = Id
            pForma.UcMermaMBC1.ProcesoDeOperacion = 4
            pForma.UcMermaMBC1.InicializarControl()
            pForma.StartPosition = FormStartPosition.CenterParent
            pForma.WindowState = FormWindowState.Normal
            pForma.Tag = Me.Tag
            pForma.ShowDialog(Me)
            AccionPaginaEspecifica()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the delete path but with ProcesoDeOperacion 7 and a maximized dialog; after it
    ''' closes the current page is reloaded.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim Id As Integer = 0
        If dgvRegistros.Rows.Count > 0 And gRenglon >= 0 Then
            Id = CInt(dgvRegistros.Item(0, gRenglon).Value)
            Dim pForma As New frmMermaMBC
            pForma.Text = "MERMAS"
            pForma.UcMermaMBC1.Servidor = pSRV
            pForma.UcMermaMBC1.BaseDeDatos = pBDD
            pForma.UcMermaMBC1.DGyCP = pDGyCP
            pForma.UcMermaMBC1.Almacen = pAlmacen
            pForma.UcMermaMBC1.AlmacenNombre = pAlmacenNombre
            pForma.UcMermaMBC1.Usuario = pUsuario
            pForma.UcMermaMBC1.Registro = Id
            pForma.UcMermaMBC1.ProcesoDeOperacion = 7
            pForma.UcMermaMBC1.InicializarControl()
            pForma.StartPosition = FormStartPosition.CenterParent
            pForma.WindowState = FormWindowState.Maximized
            pForma.Tag = Me.Tag
            pForma.ShowDialog(Me)
            AccionPaginaEspecifica()
        End If
    End Sub
    ''' <summary>
    ''' Opens frmMerma with Registro 0 and ProcesoDeOperacion 2 and reads no grid row. The row-count
    ''' test holds even for an empty grid, so only gRenglon decides whether the dialog opens.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        Dim Id As Integer = 0
        If dgvRegistros.Rows.Count >= 0 And gRenglon >= 0 Then
            Dim pForma As New frmMerma
            pForma.UcMerma1.Servidor = pSRV
            pForma.UcMerma1.BaseDeDatos = pBDD
            pForma.UcMerma1.DGyCP = pDGyCP
            pForma.UcMerma1.Almacen = pAlmacen
            pForma.UcMerma1.AlmacenNombre = pAlmacenNombre
            pForma.UcMerma1.Usuario = pUsuario
            pForma.UcMerma1.Registro = Id
            pForma.UcMerma1.ProcesoDeOperacion = 2
            pForma.UcMerma1.InicializarControl()
            pForma.StartPosition = FormStartPosition.CenterScreen
            pForma.WindowState = FormWindowState.Maximized
            pForma.Tag = Me.Tag
            pForma.ShowDialog(Me)
            AccionPaginaEspecifica()
        End If
    End Sub

    ''' <summary>
    ''' Reached from the Modify button and from a double-click; opens frmMermaMBC maximized with
    ''' ProcesoDeOperacion 3 for the row at gRenglon, then reloads the current page.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim Id As Integer = 0
        If dgvRegistros.Rows.Count > 0 And gRenglon >= 0 Then
            Id = CInt(dgvRegistros.Item(0, gRenglon).Value)
            Dim pForma As New frmMermaMBC
            pForma.Text = "MERMAS"
            pForma.UcMermaMBC1.Servidor = pSRV
            pForma.UcMermaMBC1.BaseDeDatos = pBDD
            pForma.UcMermaMBC1.DGyCP = pDGyCP
            pForma.UcMermaMBC1.Almacen = pAlmacen
            pForma.UcMermaMBC1.AlmacenNombre = pAlmacenNombre
            pForma.UcMermaMBC1.Usuario = pUsuario
            pForma.UcMermaMBC1.Registro = Id
            pForma.UcMermaMBC1.ProcesoDeOperacion = 3
            pForma.UcMermaMBC1.InicializarControl()
            pForma.StartPosition = FormStartPosition.CenterParent
            pForma.WindowState = FormWindowState.Maximized
            pForma.Tag = Me.Tag
            pForma.ShowDialog(Me)
            AccionPaginaEspecifica()
        End If
    End Sub


End Class
