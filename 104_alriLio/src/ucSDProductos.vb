''' <summary>
''' Shows a paged list of products to process, filtered by warehouse, supplier, a capture or supply
''' date range and processed state, and opens a subdivision form for the selected row. The host
''' fills the write-only properties (server, database, warehouse, currency, user) before use, and
''' InicializarControl shows the warehouse name. Load restores the filter controls from saved
''' settings; the search button validates, resets to page 1, queries and then saves the filters
''' again. Each paging routine rebuilds the same filter arguments from the controls, calls
''' PaginarProductosParaProcesar, rebinds the grid and writes back the page and page count. RowEnter
''' records the current row, which the process button reads cell by cell to fill the new form.
''' </summary>
Public Class ucSDProductos


    ''' <summary>
    ''' These connection and context fields are declared without a type, so they are Object; the
    ''' host sets them through the write-only properties, and every query and the subdivision form
    ''' receive them as they stand.
    ''' </summary>
    Private pSVR = Nothing
    Private pBDD = Nothing
    Private pALM = Nothing
    Private pALMN = Nothing
    Private pMN = Nothing
    Private pMNN = Nothing

    ''' <summary>
    ''' pTC starts at 1 and is not assigned anywhere in this class.
    ''' </summary>
    Private pTC As Decimal = 1
    Private pUSR = Nothing

    ''' <summary>
    ''' Replaced by each paging query, and its "productos" table becomes the grid's data source.
    ''' </summary>
    Private dsProductos As New DataSet
    Private pColumna As Int32 = 0
    Private pRenglon As Int32 = 0
    ''' <summary>
    ''' The paging routines each declare a local lPagina that hides this field, so it keeps its
    ''' initial value of 1.
    ''' </summary>
    Private lPagina As Int32 = 1
    ''' <summary>
    ''' Sent as the page size on every query: 50 rows per page.
    ''' </summary>
    Private lTamañoDePagina As Int32 = 50

    Private oMantProductos As New clsAVI7N.clsMantProductos
    Private oMantProductosL As New clsAVI7NL.clsMantProductos


    Public WriteOnly Property Servidor
        Set(value)
            Me.pSVR = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos
        Set(value)
            Me.pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the backing field pDGyCP, which btnProcesarClick hands on
    ''' unchanged to the subdivision control.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get

        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    ''' <summary>
    ''' Used as the warehouse filter of every query and as AlmacenCompra of the subdivision form.
    ''' </summary>
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            Me.pALM = value
        End Set
    End Property


    ''' <summary>
    ''' Shown by InicializarControl and passed to the subdivision form; setting it alone does not
    ''' refresh the text box.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            Me.pALMN = value
        End Set
    End Property

    Public WriteOnly Property MonedaNacional() As String
        Set(value As String)
            pMN = value
        End Set
    End Property

    Public WriteOnly Property MonedaNacionalNombre() As String
        Set(value As String)
            Me.pMNN = value
        End Set
    End Property


    ''' <summary>
    ''' Passed on as NombreDeUsuario when a row is processed.
    ''' </summary>
    Public WriteOnly Property Usuario As String
        Set(value As String)
            Me.pUSR = value
        End Set
    End Property


    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        ' The search runs first; the filters below are saved whether or not validation let it run.
        Call btnBuscarClick()

        ' SaveSetting writes to the per-user VB settings store under AVI7/SDP. Any failure while
        ' saving is swallowed, so the search result already on screen is kept.
        Try
            Call SaveSetting("AVI7", "SDP", "PRV", Me.tbProveedor.Text.Trim)
            Call SaveSetting("AVI7", "SDP", "NPRV", Me.tbNombreProveedor.Text.Trim)
            ' CheckState is saved as its number (Unchecked 0, Checked 1), and Load converts that
            ' text back to a Boolean.
            Call SaveSetting("AVI7", "SDP", "UF", Me.chbPorFecha.CheckState)
            ' The picker values are saved as date text, and Load reads them back with
            ' Date.TryParse.
            Call SaveSetting("AVI7", "SDP", "FD", Me.dtpFechaDesde.Value)
            Call SaveSetting("AVI7", "SDP", "FH", Me.dtpFechaHasta.Value)
            Call SaveSetting("AVI7", "SDP", "FC", Me.rbtnFechaCaptura.Checked)
            Call SaveSetting("AVI7", "SDP", "FS", Me.rbtnFechaSurtido.Checked)
            Call SaveSetting("AVI7", "SDP", "TD", Me.rbtnTodo.Checked)
            Call SaveSetting("AVI7", "SDP", "PR", Me.rbtnProcesado.Checked)
            Call SaveSetting("AVI7", "SDP", "NP", Me.rbtnNoProcesado.Checked)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click

        ' The supplier picker is given a table name, a key caption and a name caption; pCVE and
        ' pDSC start as Nothing and are read back after the call.
        Dim pBDDC = "AVI010PRV"
        Dim pCTAC = "Proveedor"
        Dim pLBLC = "Nombre"
        Dim pCVE = Nothing
        Dim pDSC = Nothing

        Dim o = New clsBuscarProveedor.clsBuscarProveedor
        Call o.BuscarProveedor(pSVR, pBDD, pBDDC, pCTAC, pLBLC, pCVE, pDSC)

        ' Only a non-blank key replaces the text boxes; a cancelled or empty search leaves the
        ' current supplier and name untouched.
        If Not IsNothing(pCVE) AndAlso pCVE.ToString.Trim.Length > 0 Then
            Me.tbProveedor.Text = pCVE.ToString.Trim
            If Not IsNothing(pDSC) Then
                Me.tbNombreProveedor.Text = pDSC.ToString.Trim
            End If
        End If

    End Sub

    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Call btnProcesarClick()
    End Sub

    Private Sub ucSDProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim lProveedor = Nothing
        Dim lProveedorNombre = Nothing
        Dim lPorFecha As Boolean = False
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        Dim lFechaCaptura As Boolean = False
        Dim lFechaSurtido As Boolean = False
        Dim lMostrarTodo As Boolean = False
        Dim lMostrarProcesado As Boolean = False
        Dim lNoMostrarProcesado As Boolean = False

        ' GetSetting returns text; a missing key yields "" for the supplier fields and False for
        ' the flags, so the first run starts with no supplier, no date filter and no radio button
        ' checked.
        lProveedor = GetSetting("AVI7", "SDP", "PRV", "")
        lProveedorNombre = GetSetting("AVI7", "SDP", "NPRV", "")
        lPorFecha = GetSetting("AVI7", "SDP", "UF", False)
        lFechaDesde = GetSetting("AVI7", "SDP", "FD", "")
        lFechaHasta = GetSetting("AVI7", "SDP", "FH", "")
        lFechaCaptura = GetSetting("AVI7", "SDP", "FC", False)
        lFechaSurtido = GetSetting("AVI7", "SDP", "FS", False)
        lMostrarTodo = GetSetting("AVI7", "SDP", "TD", False)
        lMostrarProcesado = GetSetting("AVI7", "SDP", "PR", False)
        lNoMostrarProcesado = GetSetting("AVI7", "SDP", "NP", False)


        Me.tbProveedor.Text = lProveedor
        Me.tbNombreProveedor.Text = lProveedorNombre

        ' Assigning Checked raises chbPorFecha_CheckedChanged when the value changes, so the date
        ' panel's enabled state follows the restored flag.
        Me.chbPorFecha.Checked = lPorFecha
        ' Stored dates are applied only when the date filter was on; otherwise the pickers keep
        ' their designer values.
        If lPorFecha = True Then
            ' A successful parse copies the stored date into the picker; a failed one leaves the
            ' picker as it is.
            Dim lFecha As Date
            If Date.TryParse(lFechaDesde, lFecha) Then
                Me.dtpFechaDesde.Value = lFecha
            End If
            If Date.TryParse(lFechaHasta, lFecha) Then
                Me.dtpFechaHasta.Value = lFecha
            End If
        End If
        ' Assigning a stored False to a radio button unchecks it without checking another, so if
        ' nothing was saved the choice stays blank until the user picks one.
        Me.rbtnFechaCaptura.Checked = lFechaCaptura
        Me.rbtnFechaSurtido.Checked = lFechaSurtido

        Me.rbtnTodo.Checked = lMostrarTodo
        Me.rbtnProcesado.Checked = lMostrarProcesado
        Me.rbtnNoProcesado.Checked = lNoMostrarProcesado

    End Sub

    Private Sub chbPorFecha_CheckedChanged(sender As Object, e As EventArgs) Handles chbPorFecha.CheckedChanged

        ' The check box both colours itself and enables the date panel, so the pickers can only be
        ' edited while date filtering is on.
        If Me.chbPorFecha.Checked = True Then
            Me.chbPorFecha.BackColor = Color.DarkOrange
            Me.pnlFechas.Enabled = True
        Else
            Me.chbPorFecha.BackColor = Color.Orange
            Me.pnlFechas.Enabled = False
        End If

    End Sub

    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        ' Only pRenglon is read later: btnProcesarClick uses it to pick the row to process.
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Returns True unless one of the two checks below shows a message and returns False early.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean

        ValidarInformacion = True

        If IsNumeric(Me.tbProveedor.Text) Then
            Dim lProveedor As Integer = Me.tbProveedor.Text
        End If
        If Me.chbPorFecha.Checked = True Then
            ' With date filtering on, one of capture date or supply date must be chosen, because
            ' the query receives those two flags separately.
            If Me.rbtnFechaCaptura.Checked = False And Me.rbtnFechaSurtido.Checked = False Then
                MsgBox("Debe especificar la fecha a utilizar.", MsgBoxStyle.Exclamation, "FECHA CAPTURA/SURTIDO")
                Return False
            End If
        End If
        ' The return variable is still True here, since every failure above has already returned.
        If ValidarInformacion Then
            ' Both dates are formatted as yyyy-MM-dd text, so the comparison is by day only: the
            ' same day with a later "from" time still passes. This check runs whether or not date
            ' filtering is on.
            If Format(Me.dtpFechaDesde.Value, "yyyy-MM-dd") > Format(Me.dtpFechaHasta.Value, "yyyy-MM-dd") Then
                MsgBox("La fecha desde no debe ser mayor que la fecha hasta. Corrija.", MsgBoxStyle.Exclamation, "FECHA CAPTURA/SURTIDO")
                Return False
            End If
        End If

    End Function

    Private Sub btnBuscarClick()

        ' tbPagina is set to 1 before AccionTeclaInicio, which reads its page from that box, so
        ' every new search starts on the first page.
        If ValidarInformacion() = True Then
            Me.tbPagina.Text = 1
            Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
            Call AccionTeclaInicio()
            Me.Cursor = Cursors.Default : Application.DoEvents()
        End If

    End Sub

    Public Sub InicializarControl()


        Me.tbAlmacenNombre.Text = Me.pALMN

    End Sub

    ''' <summary>
    ''' Fetches the page typed in tbPagina as it stands; non-numeric text sends page 0.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Int32 = 0
        Dim lRegistrosPorPagina As Int32 = 0
        Dim lProveedor = Nothing
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing

        Dim pFechaCaptura As Int32 = 0
        Dim pFechaSurtido As Int32 = 0
        Dim pMostrarTodo As Int32 = 0

        If IsNumeric(Me.tbPagina.Text) Then
            lPagina = Me.tbPagina.Text.Trim
        End If

        ' A non-numeric supplier code is sent as Nothing, so free text in the box searches all
        ' suppliers.
        If IsNumeric(Me.tbProveedor.Text) Then
            lProveedor = Me.tbProveedor.Text
        End If


        ' The dates are sent only when date filtering is on; otherwise both stay Nothing.
        If Me.chbPorFecha.Checked = True Then
            lFechaDesde = Me.dtpFechaDesde.Value
            lFechaHasta = Me.dtpFechaHasta.Value
        End If

        ' The capture and supply flags are sent as 1/0 even when date filtering is off.
        If Me.rbtnFechaCaptura.Checked Then
            pFechaCaptura = 1
        Else
            pFechaCaptura = 0
        End If

        If Me.rbtnFechaSurtido.Checked Then
            pFechaSurtido = 1
        Else
            pFechaSurtido = 0
        End If

        ' Processed-state code sent to the query: all 2, processed 1, not processed 0. With no
        ' button checked it stays at its initial 0.
        If Me.rbtnTodo.Checked Then
            pMostrarTodo = 2
        Else
            If Me.rbtnProcesado.Checked Then
                pMostrarTodo = 1
            Else
                If Me.rbtnNoProcesado.Checked Then
                    pMostrarTodo = 0
                End If
            End If
        End If

        ' Besides the page, page size, warehouse and filters, lRegistrosPorPagina goes in at 0,
        ' and whatever it holds afterwards is shown in tbPaginas and later read back as the page
        ' limit.
        dsProductos = oMantProductos.PaginarProductosParaProcesar(pSVR, pBDD, lPagina, lTamañoDePagina, lRegistrosPorPagina, pALM, lProveedor, pMostrarTodo, lFechaDesde, lFechaHasta, pFechaCaptura, pFechaSurtido)

        ' The grid is unbound and cleared first, so an empty or missing result leaves an empty
        ' grid rather than the previous page.
        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("Productos") AndAlso dsProductos.Tables("Productos").Rows.Count > 0 Then
            ' The grid is hidden while the new table is bound and shown again before colouring,
            ' which reads cell values and therefore needs the binding in place.
            Me.dgvRegistros.Visible = False
            Me.dgvRegistros.DataSource = dsProductos.Tables("productos")
            Me.dgvRegistros.Visible = True
            Call ColorearRenglones()
            Me.dgvRegistros.AutoResizeColumns()
        End If

        ' The page actually requested is written back, so a typed non-numeric page is replaced by
        ' 0.
        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = lRegistrosPorPagina

        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Shares the same argument building and rebinding as the other paging routines; the page comes
    ''' from tbPagina, and btnBuscarClick sets that to 1 beforehand.
    ''' </summary>
    Private Sub AccionTeclaInicio()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Int32 = 1
        Dim lRegistrosPorPagina As Int32 = 0
        Dim lProveedor = Nothing
        Dim pTipoFechas As Int32 = 0
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        Dim pFechaCaptura As Int32 = 0
        Dim pFechaSurtido As Int32 = 0

        ' The default of 1 applies only when tbPagina is not numeric.
        If IsNumeric(Me.tbPagina.Text) Then
            lPagina = Me.tbPagina.Text.Trim
        End If

        If IsNumeric(Me.tbProveedor.Text) Then
            lProveedor = Me.tbProveedor.Text
        End If

        If Me.chbPorFecha.Checked = True Then
            lFechaDesde = Me.dtpFechaDesde.Value
            lFechaHasta = Me.dtpFechaHasta.Value
        End If

        If Me.rbtnFechaCaptura.Checked Then
            pFechaCaptura = 1
        Else
            pFechaCaptura = 0
        End If

        If Me.rbtnFechaSurtido.Checked Then
            pFechaSurtido = 1
        Else
            pFechaSurtido = 0
        End If

        ' Same mapping as in the other routines: all 2, processed 1, not processed 0.
        If Me.rbtnTodo.Checked Then
            pTipoFechas = 2
        Else
            If Me.rbtnProcesado.Checked Then
                pTipoFechas = 1
            Else
                If Me.rbtnNoProcesado.Checked Then
                    pTipoFechas = 0
                End If
            End If
        End If

        dsProductos = oMantProductos.PaginarProductosParaProcesar(pSVR, pBDD, lPagina, lTamañoDePagina, lRegistrosPorPagina, pALM, lProveedor, pTipoFechas, lFechaDesde, lFechaHasta, pFechaCaptura, pFechaSurtido)

        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()

        ' DataSet table lookups ignore case when only one table matches, so "Productos" and
        ' "productos" find the same table.
        If dsProductos.Tables.Contains("Productos") AndAlso dsProductos.Tables("productos").Rows.Count > 0 Then
            Me.dgvRegistros.Visible = False
            Me.dgvRegistros.DataSource = dsProductos.Tables("productos")
            Me.dgvRegistros.Visible = True
            Call ColorearRenglones()
            Me.dgvRegistros.AutoResizeColumns()
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = lRegistrosPorPagina


        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Jumps to the last page using the page count currently shown in tbPaginas.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Int32 = 0
        Dim lRegistrosPorPagina As Int32 = 0
        Dim lProveedor = Nothing
        Dim pTipoFechas As Int32 = 0
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing

        Dim pFechaCaptura As Int32 = 0
        Dim pFechaSurtido As Int32 = 0

        If IsNumeric(Me.tbPagina.Text) Then
            lPagina = Me.tbPagina.Text.Trim
        End If

        If IsNumeric(Me.tbProveedor.Text) Then
            lProveedor = Me.tbProveedor.Text
        End If

        If Me.chbPorFecha.Checked = True Then
            lFechaDesde = Me.dtpFechaDesde.Value
            lFechaHasta = Me.dtpFechaHasta.Value
        End If

        If Me.rbtnFechaCaptura.Checked Then
            pFechaCaptura = 1
        Else
            pFechaCaptura = 0
        End If

        If Me.rbtnFechaSurtido.Checked Then
            pFechaSurtido = 1
        Else
            pFechaSurtido = 0
        End If

        If Me.rbtnTodo.Checked Then
            pTipoFechas = 2
        Else
            If Me.rbtnProcesado.Checked Then
                pTipoFechas = 1
            Else
                If Me.rbtnNoProcesado.Checked Then
                    pTipoFechas = 0
                End If
            End If
        End If

        ' The page number is replaced by the count in tbPaginas; for example, a count of 7
        ' requests page 7.
        If IsNumeric(Me.tbPaginas.Text) Then
            Integer.TryParse(Me.tbPaginas.Text, lPagina)
        End If

        ' The clamp parses tbPaginas again; after the assignment above it leaves the page equal to
        ' the count.
        If lPagina > Integer.Parse(Me.tbPaginas.Text.Trim) Then
            lPagina = Integer.Parse(Me.tbPaginas.Text.Trim)
        End If


        dsProductos = oMantProductos.PaginarProductosParaProcesar(pSVR, pBDD, lPagina, lTamañoDePagina, lRegistrosPorPagina, pALM, lProveedor, pTipoFechas, lFechaDesde, lFechaHasta, pFechaCaptura, pFechaSurtido)

        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("productos") AndAlso dsProductos.Tables("productos").Rows.Count > 0 Then
            Me.dgvRegistros.Visible = False
            Me.dgvRegistros.DataSource = dsProductos.Tables("productos")
            Me.dgvRegistros.Visible = True
            Call ColorearRenglones()
            Me.dgvRegistros.AutoResizeColumns()
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = lRegistrosPorPagina


        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Moves back one page from the page shown in tbPagina, never below page 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Int32 = 0
        Dim lRegistrosPorPagina As Int32 = 0
        Dim lProveedor = Nothing
        Dim pTipoFechas As Int32 = 0
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        Dim pFechaCaptura As Int32 = 0
        Dim pFechaSurtido As Int32 = 0

        If IsNumeric(Me.tbPagina.Text) Then
            lPagina = Me.tbPagina.Text.Trim
        End If

        If IsNumeric(Me.tbProveedor.Text) Then
            lProveedor = Me.tbProveedor.Text
        End If

        If Me.chbPorFecha.Checked = True Then
            lFechaDesde = Me.dtpFechaDesde.Value
            lFechaHasta = Me.dtpFechaHasta.Value
        End If

        If Me.rbtnFechaCaptura.Checked Then
            pFechaCaptura = 1
        Else
            pFechaCaptura = 0
        End If

        If Me.rbtnFechaSurtido.Checked Then
            pFechaSurtido = 1
        Else
            pFechaSurtido = 0
        End If

        If Me.rbtnTodo.Checked Then
            pTipoFechas = 2
        Else
            If Me.rbtnProcesado.Checked Then
                pTipoFechas = 1
            Else
                If Me.rbtnNoProcesado.Checked Then
                    pTipoFechas = 0
                End If
            End If
        End If

        If IsNumeric(Me.tbPagina.Text) Then
            Integer.TryParse(Me.tbPagina.Text, lPagina)
        End If

        ' For example, page 3 becomes 2; page 1 becomes 0 and is raised back to 1 below, as is the
        ' result of a non-numeric page.
        lPagina = lPagina - 1

        If lPagina < 1 Then
            lPagina = 1
        End If

        dsProductos = oMantProductos.PaginarProductosParaProcesar(pSVR, pBDD, lPagina, lTamañoDePagina, lRegistrosPorPagina, pALM, lProveedor, pTipoFechas, lFechaDesde, lFechaHasta, pFechaCaptura, pFechaSurtido)

        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("productos") AndAlso dsProductos.Tables("productos").Rows.Count > 0 Then
            Me.dgvRegistros.Visible = False
            Me.dgvRegistros.DataSource = dsProductos.Tables("productos")
            Me.dgvRegistros.Visible = True
            Call ColorearRenglones()
            Me.dgvRegistros.AutoResizeColumns()
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = lRegistrosPorPagina


        Me.Cursor = Cursors.Default : Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Moves forward one page from the page shown in tbPagina, never beyond the count shown in
    ''' tbPaginas.
    ''' </summary>
    Private Sub AccionFlechaDerecha()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Int32 = 0
        Dim lRegistrosPorPagina As Int32 = 0
        Dim lProveedor = Nothing
        Dim pTipoFechas As Int32 = 0
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        Dim pFechaCaptura As Int32 = 0
        Dim pFechaSurtido As Int32 = 0

        If IsNumeric(Me.tbPagina.Text) Then
            lPagina = Me.tbPagina.Text.Trim
        End If

        If IsNumeric(Me.tbProveedor.Text) Then
            lProveedor = Me.tbProveedor.Text
        End If

        If Me.chbPorFecha.Checked = True Then
            lFechaDesde = Me.dtpFechaDesde.Value
            lFechaHasta = Me.dtpFechaHasta.Value
        End If

        If Me.rbtnFechaCaptura.Checked Then
            pFechaCaptura = 1
        Else
            pFechaCaptura = 0
        End If

        If Me.rbtnFechaSurtido.Checked Then
            pFechaSurtido = 1
        Else
            pFechaSurtido = 0
        End If

        If Me.rbtnTodo.Checked Then
            pTipoFechas = 2
        Else
            If Me.rbtnProcesado.Checked Then
                pTipoFechas = 1
            Else
                If Me.rbtnNoProcesado.Checked Then
                    pTipoFechas = 0
                End If
            End If
        End If

        If IsNumeric(Me.tbPagina.Text) Then
            Integer.TryParse(Me.tbPagina.Text, lPagina)
        End If

        ' For example, on page 7 of 7 the next page would be 8 and is cut back to 7. If tbPaginas
        ' is not numeric the limit stays 0, so page 0 is requested.
        lPagina = lPagina + 1

        ' lRegistrosPorPagina briefly holds the shown page count as the upper bound and is then
        ' passed to the query, which supplies the new count.
        If IsNumeric(Me.tbPaginas.Text) Then
            Integer.TryParse(Me.tbPaginas.Text, lRegistrosPorPagina)
        End If
        If lPagina > lRegistrosPorPagina Then
            lPagina = lRegistrosPorPagina
        End If

        dsProductos = oMantProductos.PaginarProductosParaProcesar(pSVR, pBDD, lPagina, lTamañoDePagina, lRegistrosPorPagina, pALM, lProveedor, pTipoFechas, lFechaDesde, lFechaHasta, pFechaCaptura, pFechaSurtido)

        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("productos") AndAlso dsProductos.Tables("productos").Rows.Count > 0 Then
            Me.dgvRegistros.Visible = False
            Me.dgvRegistros.DataSource = dsProductos.Tables("productos")
            Me.dgvRegistros.Visible = True
            Call ColorearRenglones()
            Me.dgvRegistros.AutoResizeColumns()
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = lRegistrosPorPagina

        Me.Cursor = Cursors.Default : Application.DoEvents()


    End Sub

    Private Sub AccionTeclaIntro(Esconder As Boolean)


    End Sub

    ''' <summary>
    ''' Colours every row by column 9, read by position: True or 1 gives a green background with
    ''' gold text, and anything else, including DBNull, gives gold with green text.
    ''' </summary>
    Private Sub ColorearRenglones()

        For Each Renglon As DataGridViewRow In Me.dgvRegistros.Rows
            ' The DBNull test comes first, and AndAlso stops before the comparisons when the cell
            ' is null.
            If Not IsDBNull(Renglon.Cells(9).Value) AndAlso (Renglon.Cells(9).Value = True Or Renglon.Cells(9).Value = 1) Then
                Me.dgvRegistros.Rows(Renglon.Index).DefaultCellStyle.BackColor = Color.Green
                Me.dgvRegistros.Rows(Renglon.Index).DefaultCellStyle.ForeColor = Color.Gold
            Else
                Me.dgvRegistros.Rows(Renglon.Index).DefaultCellStyle.BackColor = Color.Gold
                Me.dgvRegistros.Rows(Renglon.Index).DefaultCellStyle.ForeColor = Color.Green
            End If
        Next


    End Sub

    ''' <summary>
    ''' Reads the row recorded by RowEnter, taking each value by column position in the "productos"
    ''' table, so the query's column order must match these indexes. The values are handed to a new
    ''' subdivision form.
    ''' </summary>
    Private Sub btnProcesarClick()

        ' Values that are not found keep these defaults: numbers stay 0 and the others stay
        ' Nothing.
        Dim pPROV As Int32 = 0
        Dim pNOMBREPROV = Nothing
        Dim pTIPODOC = Nothing
        Dim pTIPODOCDESC = Nothing
        Dim pNOTAREMI = Nothing
        Dim pSeriePCS = Nothing
        Dim pFolio = Nothing
        Dim pFechaPedido = Nothing
        Dim pFechaSurtido = Nothing
        Dim pCantidad As Decimal = 0.0
        Dim pProducto = Nothing
        Dim pProductoDescripcion = Nothing
        Dim pCostoMN As Decimal = 0.0
        Dim pIDC1 As Int32 = 0
        Dim pIDC2 As Int32 = 0

        ' An empty grid opens nothing.
        If Me.dgvRegistros.Rows.Count > 0 Then

            ' Supplier code is column 2 and its name column 3; the name is taken only when the
            ' code is numeric.
            If IsNumeric(Me.dgvRegistros.Item(2, Me.pRenglon).Value) Then
                pPROV = Me.dgvRegistros.Item(2, Me.pRenglon).Value
                pNOMBREPROV = Me.dgvRegistros.Item(3, Me.pRenglon).Value.ToString.Trim
            End If

            ' Document type is column 12 and its description column 13. DBNull's ToString returns
            ' an empty string, so null cells fail the length test and are skipped.
            If Me.dgvRegistros.Item(12, Me.pRenglon).Value.ToString.Trim.Length > 0 Then
                pTIPODOC = Me.dgvRegistros.Item(12, Me.pRenglon).Value
                pTIPODOCDESC = Me.dgvRegistros.Item(13, Me.pRenglon).Value.ToString.Trim
            End If

            ' Column 16 holds the note or remission, column 14 the series and column 15 the folio;
            ' each is kept trimmed and only when non-blank.
            If Me.dgvRegistros.Item(16, Me.pRenglon).Value.ToString.Trim.Length > 0 Then
                pNOTAREMI = Me.dgvRegistros.Item(16, Me.pRenglon).Value.ToString.Trim
            End If

            If Me.dgvRegistros.Item(14, Me.pRenglon).Value.ToString.Trim.Length > 0 Then
                pSeriePCS = Me.dgvRegistros.Item(14, Me.pRenglon).Value.ToString.Trim
            End If
            If Me.dgvRegistros.Item(15, Me.pRenglon).Value.ToString.Trim.Length > 0 Then
                pFolio = Me.dgvRegistros.Item(15, Me.pRenglon).Value.ToString.Trim
            End If
            ' Column 4 holds the order date and column 5 the supply date; both are passed
            ' unconverted when not null.
            If Not IsDBNull(Me.dgvRegistros.Item(4, Me.pRenglon).Value) Then
                pFechaPedido = Me.dgvRegistros.Item(4, Me.pRenglon).Value
            End If
            If Not IsDBNull(Me.dgvRegistros.Item(5, Me.pRenglon).Value) Then
                pFechaSurtido = Me.dgvRegistros.Item(5, Me.pRenglon).Value
            End If
            ' Column 37 is read as the quantity and column 39 as the cost in national currency;
            ' non-numeric cells leave 0.
            If IsNumeric(Me.dgvRegistros.Item(37, Me.pRenglon).Value) Then
                pCantidad = Me.dgvRegistros.Item(37, Me.pRenglon).Value
            End If
            ' Column 6 holds the product code and column 7 its description.
            If Not IsDBNull(Me.dgvRegistros.Item(6, Me.pRenglon).Value) Then
                pProducto = Me.dgvRegistros.Item(6, Me.pRenglon).Value
            End If
            If Not IsDBNull(Me.dgvRegistros.Item(7, Me.pRenglon).Value) Then
                pProductoDescripcion = Me.dgvRegistros.Item(7, Me.pRenglon).Value
            End If
            If IsNumeric(Me.dgvRegistros.Item(39, Me.pRenglon).Value) Then
                pCostoMN = Me.dgvRegistros.Item(39, Me.pRenglon).Value
            End If
            ' Columns 0 and 1 become IdCompraE and IdCompraD.
            If IsNumeric(Me.dgvRegistros.Item(0, Me.pRenglon).Value) Then
                pIDC1 = Me.dgvRegistros.Item(0, Me.pRenglon).Value
            End If

            If IsNumeric(Me.dgvRegistros.Item(1, Me.pRenglon).Value) Then
                pIDC2 = Me.dgvRegistros.Item(1, Me.pRenglon).Value
            End If

            Dim newFormulario As New frmSubDividirProducto


            ' Every property is assigned before InicializarControl is called on the embedded
            ' control.
            newFormulario.UcSubDividirProducto1.Servidor = pSVR
            newFormulario.UcSubDividirProducto1.BaseDeDatos = pBDD
            newFormulario.UcSubDividirProducto1.DGyCP = pDGyCP
            newFormulario.UcSubDividirProducto1.MonedaNacional = pMN
            newFormulario.UcSubDividirProducto1.MonedaNacionalNombre = pMNN
            newFormulario.UcSubDividirProducto1.AlmacenCompra = pALM
            newFormulario.UcSubDividirProducto1.AlmacenNombre = pALMN
            newFormulario.UcSubDividirProducto1.Proveedor = pPROV
            newFormulario.UcSubDividirProducto1.ProveedorNombre = pNOMBREPROV
            newFormulario.UcSubDividirProducto1.TipoDocumento = pTIPODOC
            newFormulario.UcSubDividirProducto1.TipoDocumentoDescripcion = pTIPODOCDESC
            newFormulario.UcSubDividirProducto1.NotaORemision = pNOTAREMI
            newFormulario.UcSubDividirProducto1.Serie = pSeriePCS
            newFormulario.UcSubDividirProducto1.Folio = pFolio
            newFormulario.UcSubDividirProducto1.FechaPedido = pFechaPedido
            newFormulario.UcSubDividirProducto1.FechaSurtido = pFechaSurtido
            newFormulario.UcSubDividirProducto1.Cantidad = pCantidad
            newFormulario.UcSubDividirProducto1.Producto = pProducto
            newFormulario.UcSubDividirProducto1.ProductoDescripcion = pProductoDescripcion
            newFormulario.UcSubDividirProducto1.CostoMN = pCostoMN
            ' ProcesoDeOperacion is always set to 2 from this screen.
            newFormulario.UcSubDividirProducto1.ProcesoDeOperacion = 2
            newFormulario.UcSubDividirProducto1.IdCompraE = pIDC1
            newFormulario.UcSubDividirProducto1.IdCompraD = pIDC2
            newFormulario.UcSubDividirProducto1.NombreDeUsuario = pUSR

            Call newFormulario.UcSubDividirProducto1.InicializarControl()

            newFormulario.WindowState = FormWindowState.Maximized
            ' Show is non-modal, so this method returns at once and the list is not refreshed when
            ' the new form closes.
            newFormulario.Show()


        End If

    End Sub



End Class
