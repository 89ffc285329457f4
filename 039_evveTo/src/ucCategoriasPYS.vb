Imports System.Windows.Forms
Imports clsGARLERA7N
Imports clsVideoTutorial
''' <summary>
''' Shows product and service categories fifty at a time in a grid, fetched page by page through
''' clsMantProductosYServicios.PaginarCategoriasPYS using the server, the database and the filter
''' text, and opens frmCategoriaPYS as a modal dialog to add, change, view or delete a category. The
''' host must set Servidor and BaseDeDatos before the control loads, because Load runs the first
''' query with them. Each navigation routine clears the grid, works out a page number from tbPagina
''' and tbPaginas, queries, refills the grid and writes the page numbers back into those two boxes.
''' The boxes are therefore the only paging state carried from one call to the next. Grid events
''' keep the selected row in gRenglon, and every dialog action reads column 0 of that row as the
''' category key, then reloads the current page once the dialog closes.
''' </summary>
Public Class ucCategoriasPYS

    Private pCargando As Boolean = True
    Private pBDD As String = Nothing
    Private pSRV As String = Nothing
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' Set by CellEnter and CellDoubleClick. gRenglon chooses the row whose column 0 the dialog
    ''' actions read as the category key.
    ''' </summary>
    Private gColumna As Integer = 0 'columna activa de DGV
    ''' <summary>
    ''' It can be -1 when a header cell is double-clicked, and the dialog actions then do nothing
    ''' because they require a value of 0 or more.
    ''' </summary>
    Private gRenglon As Integer = 0 ' renglon activo de DGV

    Private lPagina As Integer = 1 'Siempre comienza desde uno
    ''' <summary>
    ''' Rows requested per page, passed unchanged to every PaginarCategoriasPYS call.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Cell positions in dgvCategorias, in the order the designer adds the columns.
    ''' LlenarGridCategorias writes each cell by these indexes, so reordering the designer columns
    ''' means changing these values too.
    ''' </summary>
    Const cat_Categoria As Integer = 0
    Const cat_Descripcion As Integer = 1
    Const cat_Usuario As Integer = 2
    Const cat_FechaActualizacion As Integer = 3

    Const cat_Columnas As Integer = 4

    Const cli_Cliente As Integer = 0
    Const cli_RFC As Integer = 1
    Const cli_Nombre As Integer = 2
    Const cli_LimiteDeCredito As Integer = 3
    Const cli_ListaAsignada As Integer = 4


    Const cli_Columnas As Integer = 5
    ''' <summary>
    ''' One data-access object, created with the control and reused for every page query.
    ''' </summary>
    Private oMantPYS As New clsALVIVIO.clsMantProductosYServicios

    ''' <summary>
    ''' The connection settings are write-only and stored in fields. They must be assigned before
    ''' Load, which queries at once, and they are copied into every dialog this control opens.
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
    ''' <summary>
    ''' The user name is not used in the queries here. It is only handed to the dialogs as
    ''' NombreDeUsuario.
    ''' </summary>
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    Private Sub dgvCategorias_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCategorias.CellClick
        If e.ColumnIndex >= 0 Then
            If dgvCategorias.Columns(e.ColumnIndex).Name = "FPPCalendario" Then
                Dim lFPP As String = ""
                lFPP = dgvCategorias.Item(0, e.RowIndex).Value
                ConsultarCategoria(lFPP)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a cell selects its row first, so ClickEnBotonModificar opens that row, just
    ''' as the Modifica button does.
    ''' </summary>
    Private Sub dgvCategorias_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCategorias.CellDoubleClick

        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex

        ClickEnBotonModificar()
    End Sub
    ''' <summary>
    ''' Entering a cell by mouse or keyboard keeps the selection used by the dialog actions up to
    ''' date.
    ''' </summary>
    Private Sub dgvCategorias_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCategorias.CellEnter

        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' The search button reloads from page 1 with the current text of tbCategoria as the filter.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        AccionTeclaInicio()
    End Sub
    ''' <summary>
    ''' Opens the help video through clsVideoTutorial, using an address fixed in this line.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim VT As New clsVideoTutorial.clsVideoTutorial

        VT.Video = "https://www.youtube.com/watch?v=Y_RIdZmjSuo"
        VT.VideoTutorial()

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
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ClickEnBotonAgregar()

    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()

    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()

    End Sub
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ClickEnBotonEliminar()

    End Sub

    Private Sub tbCategoria_GotFocus(sender As Object, e As EventArgs) Handles tbCategoria.GotFocus
        tbCategoria.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Keyboard paging on the control: End or NumPad1 jumps to the last page, Home or NumPad7 to
    ''' the first page, and the Left and Right groups step one page back or forward.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1
                AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()
            Case Keys.Left, Keys.PageUp, Keys.NumPad4, Keys.NumPad9
                AccionFlechaIzquierda()
            Case Keys.Right, Keys.PageDown, Keys.NumPad6, Keys.NumPad3
                AccionFlechaDerecha()
            Case Keys.Enter
                AccionTeclaIntro(True)
            Case Keys.Up, Keys.NumPad8, Keys.NumPad2, Keys.NumPad5
        End Select
    End Sub
    ''' <summary>
    ''' Pressing Enter in the filter box runs the search from page 1. Other keys reach the box
    ''' unchanged.
    ''' </summary>
    Private Sub tbCategoria_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbCategoria.KeyPress
        If e.KeyChar = vbCr Then
            BuscarInformacion()
        End If
    End Sub


    Private Sub tbPagina_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = vbCr Then
            Dim lirPagina As Integer = 0
            Dim liPaginas As Integer = 0

            If IsNumeric(tbPagina.Text) Then
                lirPagina = CInt(tbPagina.Text)
            End If
            If IsNumeric(tbPaginas.Text) Then
                liPaginas = CInt(tbPaginas.Text)
            End If

            If lirPagina > 0 Then
                If lirPagina > liPaginas Then
                    tbPagina.Text = liPaginas
                End If
            Else
                tbPagina.Text = 1
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Starts on page 1. Any exception from the first query is caught here and shown in a
    ''' message, so the control still shows, with whatever the grid holds at that point.
    ''' </summary>
    Private Sub ucCategorias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tbPagina.Text = "1"
            AccionTeclaInicio()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Positions and sizes are worked out from the control's current size. At the designer size of
    ''' 958 by 521, the grid becomes 949 by 401 and the four action buttons move to a top of 464.
    ''' </summary>
    Private Sub ucCategoriasPYS_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Try
            pbVideoTutorial.Left = Me.Width - 31
            Panel1.Left = Me.Width - 299
            btnBuscar.Left = Me.Width - 359
            tbCategoria.Width = Me.Width - 445

            dgvCategorias.Width = Me.Width - 9
            dgvCategorias.Height = Me.Height - 120

            btnAgregar.Top = Me.Height - 57
            btnModificar.Top = btnAgregar.Top
            btnConsultar.Top = btnAgregar.Top
            btnEliminar.Top = btnAgregar.Top
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Puts 1 in the page box and reloads the first page with the filter. DoEvents lets the wait
    ''' cursor repaint before the query blocks the UI thread.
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
    ''' The Categoria argument is replaced by column 0 of the row in gRenglon, so the value shown in
    ''' the dialog comes from the selection and not from the caller. Nothing opens when the grid has
    ''' no rows or gRenglon is negative.
    ''' </summary>
    Private Sub ConsultarCategoria(ByVal Categoria As String)
        If dgvCategorias.Rows.Count > 0 Then
            If gRenglon >= 0 Then

                Categoria = dgvCategorias.Item(0, gRenglon).Value

                Dim frmCat As New frmCategoriaPYS

                ' Every setting is assigned before InicializarControl, and the dialog is shown
                ' only after that call.
                frmCat.Visible = False

                frmCat.UcCategoria1.Servidor = pSRV
                frmCat.UcCategoria1.BaseDeDatos = pBDD
                frmCat.UcCategoria1.NombreDeUsuario = pUsuario

                frmCat.UcCategoria1.Categoria = Categoria

                frmCat.UcCategoria1.ProcesoDeOperacion = 4
                frmCat.UcCategoria1.InicializarControl()
                frmCat.WindowState = FormWindowState.Normal

                frmCat.Tag = Tag
                frmCat.ShowDialog(Me)
                frmCat.Dispose()
            End If
        End If
    End Sub

    Private Sub FiltrarGrid()
        If tbCategoria.Text.Trim > "" Then
            dgvCategorias.Visible = False
            For i = 0 To dgvCategorias.Rows.Count - 1
                Try
                    If dgvCategorias.Item(1, i).Value.Contains(tbCategoria.Text.Trim) Then
                        dgvCategorias.Rows(i).Visible = True
                    Else
                        dgvCategorias.CurrentCell = Nothing
                        gRenglon = -1
                        dgvCategorias.Rows(i).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next
            dgvCategorias.Visible = True
        Else
            For i = 0 To dgvCategorias.Rows.Count - 1
                Try
                    dgvCategorias.Rows(i).Visible = True
                Catch ex As Exception
                End Try
            Next
        End If

    End Sub
    ''' <summary>
    ''' Adds one blank row per row of table CAT, then fills the newest row (Rows.Count - 1) cell by
    ''' cell. The table must have the columns Categoria, Descripcion, Usuario and
    ''' FechaActualizacion. The three text values are trimmed, and the date is stored as it comes.
    ''' </summary>
    Private Sub LlenarGridCategorias(ByVal DS As DataSet)
        Dim sRow(4) As String
        Dim dRow As DataRow
        For Each dRow In DS.Tables("CAT").Rows
            With dgvCategorias
                .Rows.Add(sRow)
                .Item(cat_Categoria, dgvCategorias.Rows.Count - 1).Value = dRow.Item("Categoria").ToString.Trim
                .Item(cat_Descripcion, dgvCategorias.Rows.Count - 1).Value = dRow.Item("Descripcion").ToString.Trim
                .Item(cat_Usuario, dgvCategorias.Rows.Count - 1).Value = dRow.Item("Usuario").ToString.Trim
                .Item(cat_FechaActualizacion, dgvCategorias.Rows.Count - 1).Value = dRow.Item("FechaActualizacion")

            End With
        Next

    End Sub
    ''' <summary>
    ''' Reloads the page number typed in tbPagina without limiting it to the range, so a non-numeric
    ''' box requests page 0. The dialog actions call this so the grid stays on the same page after a
    ''' change.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()


        Dim DS As New DataSet


        Dim liRegistrosLeidosDeLaPagina As Integer = 0
        Dim liRegistrosTotales As Integer = 0
        Dim lParametro As Object = Nothing
        If IsNumeric(tbPagina.Text) Then
            liRegistrosLeidosDeLaPagina = CInt(tbPagina.Text.Trim)
        End If
        ' Removing any data source first keeps the grid unbound, which Rows.Clear and the manual
        ' Rows.Add in LlenarGridCategorias need.
        dgvCategorias.DataSource = Nothing
        dgvCategorias.Rows.Clear()
        lParametro = tbCategoria.Text.Trim
        DS = oMantPYS.PaginarCategoriasPYS(pSRV, pBDD, liRegistrosLeidosDeLaPagina, lTamañoDePagina, liRegistrosTotales, lParametro)
        If DS.Tables.Contains("CAT") Then
            If DS.Tables("CAT").Rows.Count > 0 Then
                LlenarGridCategorias(DS)
                dgvCategorias.AutoResizeColumns()
            Else
                ' When CAT comes back empty, for example after the last category on a page is
                ' deleted, the page box is set to 0.
                liRegistrosLeidosDeLaPagina = 0
            End If
        End If
        tbPagina.Text = liRegistrosLeidosDeLaPagina
        ' tbPaginas gets whatever liRegistrosTotales holds after the call. Its starting value is
        ' 0.
        tbPaginas.Text = liRegistrosTotales
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always requests page 1, whatever tbPagina holds. Callers that put 1 in tbPagina first only
    ''' change what the box shows until this method overwrites it.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()


        Dim DS As New DataSet


        Dim liRegistrosLeidosDeLaPagina As Integer = 1
        Dim liRegistrosTotales As Integer = 0
        Dim lParametro As Object = Nothing
        dgvCategorias.DataSource = Nothing
        dgvCategorias.Rows.Clear()
        lParametro = tbCategoria.Text.Trim
        DS = oMantPYS.PaginarCategoriasPYS(pSRV, pBDD, liRegistrosLeidosDeLaPagina, lTamañoDePagina, liRegistrosTotales, lParametro)
        If DS.Tables.Contains("CAT") Then
            If DS.Tables("CAT").Rows.Count > 0 Then
                LlenarGridCategorias(DS)
                dgvCategorias.AutoResizeColumns()
            Else
                liRegistrosLeidosDeLaPagina = 0
            End If
        End If
        tbPagina.Text = liRegistrosLeidosDeLaPagina
        tbPaginas.Text = liRegistrosTotales
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the page whose number tbPaginas shows as the total. For example, when tbPaginas
    ''' reads 7, page 7 is loaded.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()


        Dim DS As New DataSet


        Dim liRegistrosLeidosDeLaPagina As Integer = 1
        Dim liRegistrosTotales As Integer = 0
        Dim lParametro As Object = Nothing
        dgvCategorias.DataSource = Nothing
        dgvCategorias.Rows.Clear()
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, liRegistrosLeidosDeLaPagina)
        End If
        Dim liPaginas As Integer = 0
        If Integer.TryParse(tbPaginas.Text.Trim, liPaginas) AndAlso liRegistrosLeidosDeLaPagina > liPaginas Then
            liRegistrosLeidosDeLaPagina = liPaginas
        End If
        lParametro = tbCategoria.Text.Trim
        DS = oMantPYS.PaginarCategoriasPYS(pSRV, pBDD, liRegistrosLeidosDeLaPagina, lTamañoDePagina, liRegistrosTotales, lParametro)
        If DS.Tables.Contains("CAT") Then
            If DS.Tables("CAT").Rows.Count > 0 Then
                LlenarGridCategorias(DS)
                dgvCategorias.AutoResizeColumns()
            Else
                liRegistrosLeidosDeLaPagina = 0
            End If
        End If
        tbPagina.Text = liRegistrosLeidosDeLaPagina
        tbPaginas.Text = liRegistrosTotales
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps back from the number in tbPagina, never below 1. Page 1, or a non-numeric box that
    ''' leaves the default of 1, gives 1 - 1 = 0, which is raised back to 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim DS As New DataSet
        Dim liRegistrosLeidosDeLaPagina As Integer = 1
        Dim liRegistrosTotales As Integer = 0
        Dim lParametro As Object = Nothing
        dgvCategorias.DataSource = Nothing
        dgvCategorias.Rows.Clear()
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, liRegistrosLeidosDeLaPagina)
        End If
        liRegistrosLeidosDeLaPagina -= 1
        If liRegistrosLeidosDeLaPagina < 1 Then
            liRegistrosLeidosDeLaPagina = 1
        End If
        lParametro = tbCategoria.Text.Trim
        DS = oMantPYS.PaginarCategoriasPYS(pSRV, pBDD, liRegistrosLeidosDeLaPagina, lTamañoDePagina, liRegistrosTotales, lParametro)
        If DS.Tables.Contains("CAT") Then
            If DS.Tables("CAT").Rows.Count > 0 Then
                LlenarGridCategorias(DS)
                dgvCategorias.AutoResizeColumns()
            Else
                liRegistrosLeidosDeLaPagina = 0
            End If
        End If
        tbPagina.Text = liRegistrosLeidosDeLaPagina
        tbPaginas.Text = liRegistrosTotales
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps forward from tbPagina, capped at the total read from tbPaginas. With 3 of 3, the
    ''' request becomes 4 and is lowered to 3. When tbPaginas is empty or 0, the cap brings the
    ''' request down to 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()


        Dim DS As New DataSet


        Dim liRegistrosLeidosDeLaPagina As Integer = 1
        Dim liRegistrosTotales As Integer = 0
        Dim lParametro As Object = Nothing
        dgvCategorias.DataSource = Nothing
        dgvCategorias.Rows.Clear()
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, liRegistrosLeidosDeLaPagina)
        End If
        liRegistrosLeidosDeLaPagina += 1
        If IsNumeric(tbPaginas.Text) Then
            ' Loading the total before the query means that, if the call leaves liRegistrosTotales
            ' unchanged, the previous total is written back to tbPaginas.
            Integer.TryParse(tbPaginas.Text, liRegistrosTotales)
        End If
        If liRegistrosLeidosDeLaPagina > liRegistrosTotales Then
            liRegistrosLeidosDeLaPagina = liRegistrosTotales
        End If
        lParametro = tbCategoria.Text.Trim
        DS = oMantPYS.PaginarCategoriasPYS(pSRV, pBDD, liRegistrosLeidosDeLaPagina, lTamañoDePagina, liRegistrosTotales, lParametro)
        If DS.Tables.Contains("CAT") Then
            If DS.Tables("CAT").Rows.Count > 0 Then
                LlenarGridCategorias(DS)
                dgvCategorias.AutoResizeColumns()
            Else
                liRegistrosLeidosDeLaPagina = 0
            End If
        End If
        tbPagina.Text = liRegistrosLeidosDeLaPagina
        tbPaginas.Text = liRegistrosTotales
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)


    End Sub
    ''' <summary>
    ''' Opens the dialog with an empty category and operation code 2. Unlike the other actions, it
    ''' needs no selected row. Afterwards it reloads the page in tbPagina, so a new entry appears if
    ''' it falls on that page.
    ''' </summary>
    Private Sub ClickEnBotonAgregar()
        Dim frmCat As New frmCategoriaPYS

        frmCat.Visible = False
        frmCat.UcCategoria1.Servidor = pSRV
        frmCat.UcCategoria1.BaseDeDatos = pBDD
        frmCat.UcCategoria1.NombreDeUsuario = pUsuario

        frmCat.UcCategoria1.Categoria = ""

        frmCat.UcCategoria1.ProcesoDeOperacion = 2
        frmCat.UcCategoria1.InicializarControl()
        frmCat.WindowState = FormWindowState.Normal
        frmCat.StartPosition = FormStartPosition.CenterScreen
        ' Tag is passed on to the dialog unchanged. ShowDialog(Me) blocks until the dialog closes,
        ' so the reload below sees any change it made.
        frmCat.Tag = Tag
        frmCat.ShowDialog(Me)
        frmCat.Dispose()
        AccionPaginaEspecifica()
    End Sub

    ''' <summary>
    ''' Needs at least one row and a gRenglon of 0 or more. It takes the key from column 0, opens
    ''' the dialog with operation code 3 and reloads the current page once the modal dialog closes.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        If dgvCategorias.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                Dim Categoria As String = Nothing

                Categoria = dgvCategorias.Item(0, gRenglon).Value

                Dim frmCat As New frmCategoriaPYS
                frmCat.Visible = False
                frmCat.UcCategoria1.Servidor = pSRV
                frmCat.UcCategoria1.BaseDeDatos = pBDD
                frmCat.UcCategoria1.NombreDeUsuario = pUsuario

                frmCat.UcCategoria1.Categoria = Categoria

                frmCat.UcCategoria1.ProcesoDeOperacion = 3
                frmCat.UcCategoria1.InicializarControl()
                frmCat.WindowState = FormWindowState.Normal
                frmCat.StartPosition = FormStartPosition.CenterScreen
                frmCat.Tag = Tag
                frmCat.ShowDialog(Me)
                frmCat.Dispose()
                AccionPaginaEspecifica()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow as ClickEnBotonModificar, except that it passes operation code 8.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        If dgvCategorias.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                Dim Categoria As String = Nothing

                Categoria = dgvCategorias.Item(0, gRenglon).Value

                Dim frmCat As New frmCategoriaPYS
                frmCat.Visible = False
                frmCat.UcCategoria1.Servidor = pSRV
                frmCat.UcCategoria1.BaseDeDatos = pBDD
                frmCat.UcCategoria1.NombreDeUsuario = pUsuario

                frmCat.UcCategoria1.Categoria = Categoria

                frmCat.UcCategoria1.ProcesoDeOperacion = 8

                frmCat.UcCategoria1.InicializarControl()
                frmCat.WindowState = FormWindowState.Normal
                frmCat.StartPosition = FormStartPosition.CenterScreen
                frmCat.Tag = Tag
                frmCat.ShowDialog(Me)
                frmCat.Dispose()
                AccionPaginaEspecifica()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow with operation code 4. If the reload after the dialog finds the page empty,
    ''' AccionPaginaEspecifica sets tbPagina to 0.
    ''' </summary>
    Private Sub ClickEnBotonEliminar()
        If dgvCategorias.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                Dim Categoria As String = Nothing

                Categoria = dgvCategorias.Item(0, gRenglon).Value

                Dim frmCat As New frmCategoriaPYS
                frmCat.Visible = False
                frmCat.UcCategoria1.Servidor = pSRV
                frmCat.UcCategoria1.BaseDeDatos = pBDD
                frmCat.UcCategoria1.NombreDeUsuario = pUsuario

                frmCat.UcCategoria1.Categoria = Categoria

                frmCat.UcCategoria1.ProcesoDeOperacion = 4

                frmCat.UcCategoria1.InicializarControl()
                frmCat.WindowState = FormWindowState.Normal
                frmCat.StartPosition = FormStartPosition.CenterScreen
                frmCat.Tag = Tag
                frmCat.ShowDialog(Me)
                frmCat.Dispose()
                AccionPaginaEspecifica()
            End If
        End If

    End Sub
End Class
