''' <summary>
''' Client catalog control that shows customer records from a database view one page at a time in
''' dgvRegistros and opens a client form to add, modify or delete the chosen record. The host must
''' set connection data, dataset, user name and button flags through the write-only properties
''' before the control loads, because Load queries at once. Every page load goes through
''' ArmaCamposParaConsulta, which builds columns, filter and order from the search box, and then
''' through oAccBDD.ProcesarCatalogo, which fills the grid and returns the page number and page
''' count shown in tbPagina and tbPaginas. Navigation reads those two boxes as shared state.
''' gRenglon, kept current by grid events, picks the record that the modify and delete actions open.
''' </summary>
Public Class ucClientes

    ''' <summary>
    ''' Server and database names are passed to ProcesarCatalogo and to each client form. They are
    ''' set through SRV and BDD.
    ''' </summary>
    Private pBDD As String = ""
    Private pSRV As String = ""
    ''' <summary>
    ''' Handed unchanged to every client form opened from the buttons, and not read anywhere else in
    ''' this class.
    ''' </summary>
    Private pDGyCP As DataSet = New DataSet
    Dim pAlmacen As Integer = 0
    Dim pTabla As String = ""
    ''' <summary>
    ''' The three flags below start False and are derived from this string only when the
    ''' MostrarBotones setter runs. The default "111" on its own therefore enables no button.
    ''' </summary>
    Dim pMostrarBotones As String = "111"
    Dim pMostrarBotonCYM As Boolean = False
    Dim pNombreDeUsuario As String = Nothing
    Dim pBotonNuevo As Boolean = False
    Dim pBotonModifica As Boolean = False
    Dim pBotonBorra As Boolean = False
    ''' <summary>
    ''' Grid position of the last entered or double-clicked cell. gRenglon picks the row whose first
    ''' column supplies the client id for modify and delete.
    ''' </summary>
    Dim gColumna As Integer = 0
    Dim gRenglon As Integer = 0
    Dim lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page requested from ProcesarCatalogo.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50
    Const dgv_Id As Integer = 0
    Const dgv_Descripcion As Integer = 1
    Const dgv_Seleccionar As Integer = 2
    Const dgv_Columnas As Integer = 3
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Fills the grid on every page load. oProcGenerales is used only to filter keystrokes in
    ''' tbPagina.
    ''' </summary>
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD


#Region " PROPIEDADES PARA ABRIR EL CATALOGO "

    WriteOnly Property SRV() As String
        Set(ByVal value As String)
            Me.pSRV = value
        End Set
    End Property

    WriteOnly Property BDD() As String
        Set(ByVal value As String)
            Me.pBDD = value
        End Set
    End Property
    Property DGyCP As DataSet
        Get
            Return Me.pDGyCP
        End Get
        Set(ByVal value As DataSet)
            Me.pDGyCP = value
        End Set
    End Property
    WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            Me.pAlmacen = value
        End Set
    End Property
    WriteOnly Property Tabla() As String
        Set(ByVal value As String)
            Me.pTabla = value
        End Set
    End Property

    ''' <summary>
    ''' The first three characters map to New, Modify and Delete in that order, and each must be
    ''' text CBool accepts, such as "1" or "0". For "101", New and Delete are enabled and Modify is
    ''' not. A blank or whitespace-only value disables all three. The flags reach the buttons only
    ''' in Load.
    ''' </summary>
    WriteOnly Property MostrarBotones() As String
        Set(ByVal value As String)
            Me.pMostrarBotones = value

            If Me.pMostrarBotones.ToString.Trim.Length > 0 Then
                Me.pBotonNuevo = CBool(Mid(Me.pMostrarBotones, 1, 1))
                Me.pBotonModifica = CBool(Mid(Me.pMostrarBotones, 2, 1))
                Me.pBotonBorra = CBool(Mid(Me.pMostrarBotones, 3, 1))
            Else
                Me.pBotonNuevo = False
                Me.pBotonModifica = False
                Me.pBotonBorra = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' CBool accepts "True" or "False", or numeric text where any nonzero number gives True.
    ''' </summary>
    WriteOnly Property MostrarBotonCYM() As String
        Set(ByVal value As String)
            Me.pMostrarBotonCYM = CBool(value)
        End Set
    End Property

    WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            Me.pNombreDeUsuario = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' The cell is recorded first so that ClickEnBotonModificar opens the double-clicked row.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' Keeps gRenglon on the current row for the Modify and Delete buttons.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub

    Private Sub btnInicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub

    Private Sub btnAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub

    Private Sub btnFinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' Forces text typed into grid cell editors to upper case.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            DirectCast(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    ''' <summary>
    ''' Yellow marks the search box while it has focus, and LostFocus restores the default colour.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub


    ''' <summary>
    ''' End/NumPad1 goes to the last page, Home/NumPad7 to the first, Left/NumPad4/PageUp/NumPad9
    ''' back one page, and Right/NumPad3/NumPad6/PageDown forward one page.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.End, Keys.NumPad1
                AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()
            Case Keys.Left, Keys.NumPad4, Keys.PageUp, Keys.NumPad9
                AccionFlechaIzquierda()
            Case Keys.NumPad3, Keys.NumPad6, Keys.PageDown, Keys.Right
                AccionFlechaDerecha()
            Case Keys.Enter
                AccionTeclaIntro(True)


        End Select

    End Sub


    ''' <summary>
    ''' Enter runs the database query. Other keystrokes only filter the rows already loaded, through
    ''' TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            BuscarInformacion()
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the typed page is clamped to between 1 and the page count before
    ''' AccionPaginaEspecifica reads it back from the box. With 4 pages, typing 9 loads page 4, and
    ''' typing 0 or non-numeric text loads page 1. These locals hide the class field of the same
    ''' name.
    ''' </summary>
    Private Sub tbPagina_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Dim lPagina As Integer = 0
            Dim lPaginas As Integer = 0

            If IsNumeric(tbPagina.Text) Then
                lPagina = CInt(tbPagina.Text)
            End If

            If IsNumeric(tbPaginas.Text) Then
                lPaginas = CInt(tbPaginas.Text)
            End If


            If lPagina > 0 Then

                If lPagina > lPaginas Then
                    tbPagina.Text = lPaginas
                End If
            Else
                tbPagina.Text = 1
            End If

            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            AccionPaginaEspecifica()
            Cursor = Cursors.Default
            Application.DoEvents()

        Else
            ' Any other key goes through SoloNumeros. A result of 0 marks the key as handled, so
            ' the character never reaches the box.
            Dim tipo As Int16 = Asc(UCase(e.KeyChar))
            tipo = oProcGenerales.SoloNumeros(tipo, False)

            If tipo = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Errors from the first load are shown but not rethrown, so the control still appears. The button flags are
    ''' applied afterwards either way.
    ''' </summary>
    Private Sub frmCatalogoGenerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbPagina.Text = "1"
        Try
            AccionTeclaInicio()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Leaves tbPaginas holding "1" after a failed load. AccionTeclaFin parses this box
            ' with Integer.Parse, which throws on non-numeric text.
            tbPaginas.Text = tbPagina.Text
            MessageBox.Show(ex.Message)
        End Try
        ' These are applied after the first load whether or not it failed.
        btnNuevo.Enabled = pBotonNuevo
        btnModificar.Enabled = pBotonModifica
        btnBorrar.Enabled = pBotonBorra
    End Sub

    Private Sub tbBuscar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = Control.DefaultBackColor
    End Sub

    Private Sub dgvRegistros_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.Left, Keys.Right, Keys.Enter, Keys.PageDown, Keys.PageUp, Keys.End, Keys.Home
            Case Else
                If e.IsInputKey Then
                End If
        End Select
    End Sub


    Private Sub dgvRegistros_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Writing "A" into this box from outside reloads the current page. Clearing the box fires this
    ''' handler again, but the empty text does not match, so there is no loop.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbActualizar.TextChanged
        If tbActualizar.Text.Trim = "A" Then
            AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Filters only the rows already on the current page, not the database.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' Also sets Me.Text on each query. Numeric search text becomes an exact match on Cliente; any
    ''' other text becomes a LIKE on Nombre, with single quotes doubled so they stay inside the SQL
    ''' literal. For example, "125" gives Cliente = 125 and D'ORO gives Nombre like '%D''ORO%'.
    ''' Empty text is not numeric, so it yields Nombre like '%%'. CLng rounds decimal input, so
    ''' "7.6" searches for client 8.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Me.Text = "CATALOGO DE CLIENTES"
        Campos = "[Cliente],[Nombre],[Calle],[noExterior],[noInterior],[RFC],[NombrePais],[NombreEstado],[NombreMunicipio],[NombreColonia],[NombreLocalidad],[CodigoPostal],[Referencia],[Telefono],[Movil],[e-mail1],[e-mail2],[Limite de credito],[Lista de precios asignada],[Activo],[UsoCFDI],[ClaveRegimenFiscal],[Usuario],[Fecha de actualizacion]"
        If IsNumeric(tbBuscar.Text.Trim) Then
            Condiciones = "Cliente = " & CLng(tbBuscar.Text)
        Else
            Condiciones = "Nombre like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
        End If
        OrdenadoPor = "[Nombre]"
    End Sub

    ''' <summary>
    ''' Shows only rows whose second column (Nombre in the query's column list) contains the trimmed
    ''' search text, compared case-sensitively. An empty box makes every row visible again. The grid
    ''' is hidden during the loop and shown again at the end.
    ''' </summary>
    Private Sub FiltrarGrid()
        If tbBuscar.Text.Trim > "" Then
            dgvRegistros.Visible = False
            For IDirectorio As Integer = 0 To dgvRegistros.Rows.Count - 1
                ' An error for a single row, such as a cell value without a Contains member, is
                ' swallowed, and that row keeps its previous visibility.
                Try
                    If dgvRegistros.Item(1, IDirectorio).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvRegistros.Rows(IDirectorio).Visible = True
                    Else
                        ' A DataGridView cannot hide the row holding the current cell, so the
                        ' current cell is cleared first.
                        dgvRegistros.CurrentCell = Nothing
                        dgvRegistros.Rows(IDirectorio).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next
            dgvRegistros.Visible = True
        Else
            For IDirectorio As Integer = 0 To dgvRegistros.Rows.Count - 1
                Try
                    dgvRegistros.Rows(IDirectorio).Visible = True
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloads whatever page tbPagina names and keeps the current search; non-numeric text requests
    ''' page 0. The page and page count left in the locals after ProcesarCatalogo are written back
    ''' to the two boxes.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCamposParaConsulta As Object = Nothing
        Dim lCondicionesParaConsulta As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        If IsNumeric(Me.tbPagina.Text) Then
            lPagina = CInt(Me.tbPagina.Text.Trim)
        End If
        Me.GroupBox1.Visible = True
        Me.GroupBox1.Enabled = True
        ArmaCamposParaConsulta(lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor, Me.dgvRegistros, lPagina, lTamañoDePagina, lPaginas)
        Me.tbPagina.Text = CStr(lPagina)
        Me.tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Always requests page 1, using the current search text.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lCamposParaConsulta As Object = Nothing
        Dim lCondicionesParaConsulta As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        Me.GroupBox1.Visible = True
        Me.GroupBox1.Enabled = True
        ' Forces this view name over any value given through Tabla. The three button handlers act
        ' only when pTabla equals this name.
        pTabla = "vwClientesDatosCompletos"
        ArmaCamposParaConsulta(lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor, Me.dgvRegistros, lPagina, lTamañoDePagina, lPaginas)

        Me.tbPagina.Text = CStr(lPagina)
        Me.tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Requests the page equal to the count in tbPaginas, so "7" loads page 7. Integer.Parse throws
    ''' if tbPaginas is not numeric.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCamposParaConsulta As Object = Nothing
        Dim lCondicionesParaConsulta As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        If IsNumeric(Me.tbPaginas.Text) Then
            Int32.TryParse(tbPaginas.Text, lPagina)
        End If


        If lPagina > Integer.Parse(Me.tbPaginas.Text.Trim) Then
            lPagina = Integer.Parse(Me.tbPaginas.Text.Trim)
        End If

        Me.GroupBox1.Visible = True
        Me.GroupBox1.Enabled = True
        ArmaCamposParaConsulta(lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor, Me.dgvRegistros, lPagina, lTamañoDePagina, lPaginas)
        Me.tbPagina.Text = CStr(lPagina)
        Me.tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Steps back one page from tbPagina but never below 1: page 5 loads page 4, and page 1 reloads
    ''' page 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCamposParaConsulta As Object = Nothing
        Dim lCondicionesParaConsulta As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        If IsNumeric(Me.tbPagina.Text) Then
            Int32.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina = lPagina - 1
        If lPagina < 1 Then
            lPagina = 1
        End If
        Me.GroupBox1.Visible = True
        Me.GroupBox1.Enabled = True
        ArmaCamposParaConsulta(lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor, Me.dgvRegistros, lPagina, lTamañoDePagina, lPaginas)
        Me.tbPagina.Text = CStr(lPagina)
        Me.tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Steps forward one page, capped at the count in tbPaginas: page 4 of 4 reloads page 4. With a
    ''' count of 0, the request becomes page 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCamposParaConsulta As Object = Nothing
        Dim lCondicionesParaConsulta As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        If IsNumeric(Me.tbPagina.Text) Then
            Int32.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina = lPagina + 1

        If IsNumeric(Me.tbPaginas.Text) Then
            Int32.TryParse(tbPaginas.Text, lPaginas)
        End If

        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If
        Me.GroupBox1.Visible = True
        Me.GroupBox1.Enabled = True
        ArmaCamposParaConsulta(lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCamposParaConsulta, lCondicionesParaConsulta, lOrdenadoPor, Me.dgvRegistros, lPagina, lTamañoDePagina, lPaginas)
        Me.tbPagina.Text = CStr(lPagina)
        Me.tbPaginas.Text = CStr(lPaginas)
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub


    ''' <summary>
    ''' Reruns the query from page 1, so the current text in tbBuscar reaches
    ''' ArmaCamposParaConsulta.
    ''' </summary>
    Private Sub BuscarInformacion()
        Me.tbPagina.Text = "1"
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        AccionTeclaInicio()
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Opens the client form with mode value 2 and without a client id or Almacen. ShowDialog is
    ''' modal, so AccionPaginaEspecifica refreshes the current page only after the form closes.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        If dgvRegistros.Rows.Count >= 0 AndAlso gRenglon >= 0 Then
            Select Case pTabla
                Case "vwClientesDatosCompletos"

                    Dim oFrmCliente As New frmCliente
                    oFrmCliente.Visible = False
                    oFrmCliente.UcCliente1.Servidor = pSRV
                    oFrmCliente.UcCliente1.BaseDeDatos = pBDD
                    oFrmCliente.UcCliente1.DGyCP = pDGyCP
                    oFrmCliente.UcCliente1.NombreDeUsuario = pNombreDeUsuario
                    oFrmCliente.UcCliente1.ProcesoDeOperacion = 2

                    oFrmCliente.UcCliente1.InicializarControl()

                    oFrmCliente.WindowState = FormWindowState.Normal
                    oFrmCliente.StartPosition = FormStartPosition.CenterScreen
                    oFrmCliente.Tag = Me.Tag

                    oFrmCliente.ShowDialog(Me)
                    AccionPaginaEspecifica()

            End Select
        End If


    End Sub

    ''' <summary>
    ''' Opens the client form with mode value 3, the id taken from row gRenglon, and Almacen. It
    ''' needs at least one row in the grid.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim lIdInterno As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Select Case pTabla
                Case "vwClientesDatosCompletos"
                    ' Column 0 holds Cliente, the first field in the query's column list. The
                    ' value is converted to Integer on assignment.
                    lIdInterno = dgvRegistros.Item(0, gRenglon).Value

                    Dim oFrmCliente As New frmCliente
                    oFrmCliente.Visible = False
                    oFrmCliente.UcCliente1.Servidor = pSRV
                    oFrmCliente.UcCliente1.BaseDeDatos = pBDD
                    oFrmCliente.UcCliente1.DGyCP = pDGyCP
                    oFrmCliente.UcCliente1.Almacen = pAlmacen
                    oFrmCliente.UcCliente1.NombreDeUsuario = pNombreDeUsuario
                    oFrmCliente.UcCliente1.Cliente = lIdInterno
                    oFrmCliente.UcCliente1.ProcesoDeOperacion = 3

                    oFrmCliente.UcCliente1.InicializarControl()

                    oFrmCliente.WindowState = FormWindowState.Normal
                    oFrmCliente.StartPosition = FormStartPosition.CenterScreen
                    oFrmCliente.Tag = Me.Tag

                    oFrmCliente.ShowDialog(Me)

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Works like modify but uses mode value 4 and passes no Almacen. The page is reloaded after
    ''' the modal form closes.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim lIdInterno As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then

            Select Case pTabla
                Case "vwClientesDatosCompletos"
                    lIdInterno = dgvRegistros.Item(0, gRenglon).Value

                    Dim oFrmCliente As New frmCliente
                    oFrmCliente.Visible = False
                    oFrmCliente.UcCliente1.Servidor = pSRV
                    oFrmCliente.UcCliente1.BaseDeDatos = pBDD
                    oFrmCliente.UcCliente1.DGyCP = pDGyCP
                    oFrmCliente.UcCliente1.NombreDeUsuario = pNombreDeUsuario
                    oFrmCliente.UcCliente1.Cliente = lIdInterno
                    oFrmCliente.UcCliente1.ProcesoDeOperacion = 4

                    oFrmCliente.UcCliente1.InicializarControl()

                    oFrmCliente.WindowState = FormWindowState.Normal
                    oFrmCliente.Tag = Me.Tag

                    oFrmCliente.ShowDialog(Me)
                    AccionPaginaEspecifica()

            End Select

        End If

    End Sub

End Class
