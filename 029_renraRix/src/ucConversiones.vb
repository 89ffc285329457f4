Imports clsProcGenerales
Imports clsAVI7N
''' <summary>
''' Shows the conversion records of the view in pTabla one page at a time in dgvRegistros. Every
''' reload goes through ArmaCamposParaConsulta and then oAccBDD.ProcesarCatalogo. Load runs the
''' first query straight away, so the host must set Servidor, BaseDeDatos, Almacen, AlmacenNombre,
''' Usuario and DGyCP before the control is shown. The same values are passed on to every form
''' opened from here.
''' </summary>
Public Class ucConversiones
    ''' <summary>
    ''' Database name, and pSRV below it the server name. Both go into every ProcesarCatalogo call
    ''' and into every child form.
    ''' </summary>
    Private pBDD As String = Nothing
    Private pSRV As String = Nothing
    ''' <summary>
    ''' Starts as an empty DataSet until the DGyCP setter replaces it. The same reference is handed
    ''' to frmCompras, frmConvertirProducto and frmConvertirMBC.
    ''' </summary>
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' The view queried by all paging methods. It must expose every field named in
    ''' ArmaCamposParaConsulta.
    ''' </summary>
    Private pTabla As String = "vw_AVI014COM"
    ''' <summary>
    ''' Warehouse id and name given to the child forms. CellClick calls Trim on pAlmacenNombre, so
    ''' AlmacenNombre must be set before a purchase document is opened, or the call raises
    ''' NullReferenceException.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pProcesoDeOperacion As Integer = 0
    Private pUsuario As String = Nothing

    'Variables globales para las consultas
    Private gColumna As Integer = 0
    ''' <summary>
    ''' Row index of the last cell or row entered, or double-clicked. The Consultar, Modificar and
    ''' Borrar actions read IdCompraE from this row. A header row gives -1, which their gRenglon
    ''' &gt;= 0 tests reject.
    ''' </summary>
    Private gRenglon As Integer = 0
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page passed to ProcesarCatalogo. Changing it changes how many pages tbPaginas
    ''' reports.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    'Datagridview
    Private Const dgv_Id As Integer = 0
    Private Const dgv_Descripcion As Integer = 1
    Private Const dgv_Seleccionar As Integer = 2
    Private Const dgv_Columnas As Integer = 3

    'Clases
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Runs every grid query. All five paging methods pass it the same view, the same column count
    ''' and the same page size.
    ''' </summary>
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD

    ''' <summary>
    ''' These setters only store the value. Nothing reloads the grid, so a value set after Load
    ''' takes effect on the next paging action or child form.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the caller's DataSet reference as given rather than a copy built here.
    ''' </summary>
    Public WriteOnly Property DGyCP As DataSet
        Set(ByVal value As DataSet)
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

    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    'Columnas del dgvRegistros
    Private Const dgr_IdCompraE As Integer = 0
    ''' <summary>
    ''' These indexes follow the designer's column order and the field order in
    ''' ArmaCamposParaConsulta. ProcesarCatalogo fills the grid by position, so a column added or
    ''' moved in one place must be matched in all three.
    ''' </summary>
    Private Const dgr_Almacen As Integer = 1
    Private Const dgr_AlmacenReceptor As Integer = 2
    Private Const dgr_Proveedor As Integer = 3
    Private Const dgr_AlmacenProveedor As Integer = 4
    ''' <summary>
    ''' Column 5. CellClick reads it by the literal 5 to check the document type.
    ''' </summary>
    Private Const dgr_TipoDeDocumento As Integer = 5
    Private Const dgr_Fecha As Integer = 6
    Private Const dgr_Remision As Integer = 7
    Private Const dgr_FechaPedido As Integer = 8
    Private Const dgr_TotalCostoFinal As Integer = 9
    Private Const dgr_TotalCostoFinalMN As Integer = 10
    Private Const dgr_VentaEstimada As Integer = 11
    Private Const dgr_Moneda As Integer = 12
    Private Const dgr_MonedaDescripcion As Integer = 13
    Private Const dgr_TipoCambio As Integer = 14
    Private Const dgr_PiezasSurtidas As Integer = 15
    ''' <summary>
    ''' Column 16. RowEnter reads it by the literal 16 to enable or disable editing.
    ''' </summary>
    Private Const dgr_Situacion As Integer = 16
    Private Const dgr_UsuarioIngreso As Integer = 17
    Private Const dgr_FechaIngreso As Integer = 18
    Private Const dgr_IdCompraEO As Integer = 19
    Private Const dgr_Usuario As Integer = 20
    Private Const dgr_FechaActualizacion As Integer = 21
    ''' <summary>
    ''' The column count passed to ProcesarCatalogo. It must equal the 22 designer columns and the
    ''' 22 selected fields.
    ''' </summary>
    Private Const dgr_Columnas As Integer = 22

    ''' <summary>
    ''' Opens the purchase document behind the IdCompraE or IdCompraEO button cell. Branches are
    ''' chosen by column name, so a user reordering columns on screen does not change which branch
    ''' runs.
    ''' </summary>
    Private Sub dgvRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellClick
        ' Stays 0 when the cell holds no number. A DBNull cell fails IsNumeric even though the
        ' column shows "0" through NullValue, so 0 is then passed as IdCompraE.
        Dim Folio As Integer = 0

        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvRegistros.Columns(e.ColumnIndex).Name = "dgvIdCompraE" Then
                If IsNumeric(dgvRegistros(dgr_IdCompraE, e.RowIndex).Value) Then
                    Folio = dgvRegistros(dgr_IdCompraE, e.RowIndex).Value
                End If

                ' Only rows whose document type is CR or CA open the form. The query already
                ' limits rows to those two types, so any loaded row with a type qualifies.
                If dgvRegistros(5, e.RowIndex).Value = "CR" Or dgvRegistros(5, e.RowIndex).Value = "CA" Then
                    ' The form is modal and is disposed once ShowDialog returns. The grid is not
                    ' reloaded afterwards.
                    With New velraTec.frmCompra
                        With .UcCompra1
                            .BaseDeDatos = pBDD
                            .Servidor = pSRV
                            .AlmacenCompra = pAlmacen
                            .AlmacenNombre = pAlmacenNombre.Trim
                            .DGyCP = pDGyCP
                            .ProcesoDeOperacion = 7
                            .IdCompraE = Folio
                            .NombreDeUsuario = pUsuario
                        End With
                        ' Called only after every property above has been assigned, so the child
                        ' control starts with this control's server, database, warehouse and user.
                        .UcCompra1.InicializarControl()
                        .WindowState = FormWindowState.Maximized
                        .ShowDialog()
                        .Dispose()
                    End With
                End If
            ElseIf dgvRegistros.Columns(e.ColumnIndex).Name = "dgvTipoDeDocumento" Then

            ElseIf dgvRegistros.Columns(e.ColumnIndex).Name = "dgvIdCompraEO" Then
                ' Opens the same form for the id in the IdCompraEO column, with no document-type
                ' check.
                If IsNumeric(dgvRegistros(dgr_IdCompraEO, e.RowIndex).Value) Then
                    Folio = dgvRegistros(dgr_IdCompraEO, e.RowIndex).Value
                End If

                With New velraTec.frmCompra
                    With .UcCompra1
                        .BaseDeDatos = pBDD
                        .Servidor = pSRV
                        .AlmacenCompra = pAlmacen
                        .AlmacenNombre = pAlmacenNombre.Trim
                        .DGyCP = pDGyCP
                        .ProcesoDeOperacion = 7
                        .IdCompraE = Folio
                        .NombreDeUsuario = pUsuario
                    End With
                    .UcCompra1.InicializarControl()
                    .WindowState = FormWindowState.Maximized
                    .ShowDialog()
                    .Dispose()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the double-clicked position first, because ClickEnBotonConsultar reads the row from
    ''' gRenglon and not from the event.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        ClickEnBotonConsultar()
    End Sub
    ''' <summary>
    ''' Keeps gRenglon current when the user moves with the keyboard as well as with the mouse.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' Restarts at page 1 with the current search text and date filter.
    ''' </summary>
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
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub
    ''' <summary>
    ''' The grid is EditProgrammatically, so this only takes effect when code starts an edit. It
    ''' forces upper case as tbBuscar does.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
    Private Sub tbBuscar_GotFocus(sender As Object, e As EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Maps keys to page actions: End and NumPad1 go to the last page, Home and NumPad7 to the
    ''' first. Left, Prior, NumPad4 and NumPad9 go back one page; Right, Next, NumPad3 and NumPad6
    ''' go forward one. Up and NumPad2, 5 and 8 are caught and do nothing.
    ''' </summary>
    Private Sub ucConversiones_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1 : AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7 : AccionTeclaInicio()
            Case Keys.Left, Keys.Prior, Keys.NumPad4, Keys.NumPad9 : AccionFlechaIzquierda()
            Case Keys.Right, Keys.Next, Keys.NumPad3, Keys.NumPad6 : AccionFlechaDerecha()
            Case Keys.Up, Keys.NumPad2, Keys.NumPad5, Keys.NumPad8
            Case Keys.Enter : AccionTeclaIntro(True)
        End Select
    End Sub
    ''' <summary>
    ''' Enter reruns the server query from page 1. Ordinary typing only filters the loaded page
    ''' through tbBuscar_TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            BuscarInformacion()
        End If
    End Sub
    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress
        Dim Pagina As Integer
        Dim TotalPaginas As Integer
        ' The upper-cased character code is what SoloNumeros inspects below.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If e.KeyChar = ChrW(Keys.Enter) Then
            Pagina = 0
            TotalPaginas = 0
            If IsNumeric(tbPagina.Text) Then Pagina = tbPagina.Text
            If IsNumeric(tbPaginas.Text) Then TotalPaginas = tbPaginas.Text
            ' Clamps the typed page into range. With 5 pages, typing 9 sets the box to 5, and
            ' typing 0 or text that is not a number sets it to 1.
            If Pagina > 0 Then
                If Pagina > TotalPaginas Then tbPagina.Text = TotalPaginas
            Else
                tbPagina.Text = 1
            End If
            AccionPaginaEspecifica()
            Return
        End If

        ' A returned 0 marks the key as handled, so that character never reaches the box.
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Loads page 1 without a date filter. Any exception from that first query is caught and
    ''' ignored, which also skips the button setup that follows.
    ''' </summary>
    Private Sub ucConversiones_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            chbUsarFechas.Checked = False
            tbPagina.Text = "1"
            AccionTeclaInicio()

            ' Set after the query because RowEnter fires while the grid fills and may already have
            ' enabled Modificar and Borrar. Until the user enters a row, only Nuevo is enabled.
            btnNuevo.Enabled = True
            btnModificar.Enabled = False
            btnBorrar.Enabled = False
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tbBuscar_LostFocus(sender As Object, e As EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = DefaultBackColor
    End Sub
    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.Next, Keys.NumPad1, Keys.NumPad4, Keys.NumPad7 : Exit Sub
            Case Keys.NumPad5, Keys.Home, Keys.Right, Keys.Prior, Keys.NumPad6, Keys.Left, Keys.Enter : Exit Sub
        End Select
        If e.IsInputKey Then
            'NO ES TECLA DE NAVEGACION
        End If
    End Sub
    ''' <summary>
    ''' Enables Modificar and Borrar row by row from Situacion. A row whose value is "I" leaves only
    ''' Nuevo enabled; any other value, including an empty cell, enables all three.
    ''' </summary>
    Private Sub dgvRegistros_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex

        If dgvRegistros(16, e.RowIndex).Value = "I" Then
            btnNuevo.Enabled = True
            btnModificar.Enabled = False
            btnBorrar.Enabled = False
        Else
            btnNuevo.Enabled = True
            btnModificar.Enabled = True
            btnBorrar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' This box is hidden and disabled, so only code can set its text. Setting it to "A" reloads
    ''' the current page. Clearing it afterwards raises TextChanged again, but an empty text does
    ''' not match, so there is no loop.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(sender As Object, e As EventArgs) Handles tbActualizar.TextChanged
        If tbActualizar.Text.Trim = "A" Then
            AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Filters on every keystroke without touching the database, so it only sees the rows of the
    ''' page already loaded.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub
    ''' <summary>
    ''' Builds the SELECT list, WHERE clause and ORDER BY for ProcesarCatalogo through ByRef
    ''' strings. The field order must match the dgr_ column constants.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        ' The CASE gives signed quantities. A CR row with 10 pieces shows -10, and a CA row with
        ' 10 shows 10.
        Campos = "[IdCompraE]," _
            & "[AlmacenCompra] as Almacen," _
            & "LTRIM(RTRIM([AlmacenNombreCompra])) as [Almacen Receptor]," _
            & "[Proveedor]," _
            & "LTRIM(RTRIM([ProveedorNombre])) as [Almacen Proveedor]," _
            & "[TipoDeDocumento] as [T. de D.]," _
            & "[Fecha]," _
            & "[Remision]," _
            & "[FechaPedido]," _
            & "[CostoFinal]," _
            & "[CostoFinalMN]," _
            & "[ValorTotalVentaL0]," _
            & "[Moneda]," _
            & "[MonedaDescripcion]," _
            & "[TipoCambio]," _
            & "Case " _
            & "when TipoDeDocumento = 'CR' then [PiezasTSurtidas] * -1 " _
            & "when TipoDeDocumento = 'CA' then [PiezasTSurtidas] " _
            & "End as PiezasTSurtidas," _
            & "[Situacion]," _
            & "[UsuarioIngreso]," _
            & "[FechaIngreso]," _
            & "[IdCompraEO]," _
            & "[Usuario]," _
            & "[FechaDeActualizacion] "

        ' Always limits the list to the CR and CA document types; the optional filters are
        ' appended to this with And.
        Condiciones = "(TipoDeDocumento = 'CR' or TipoDeDocumento = 'CA') "
        ' Only applied while chbUsarFechas is checked. Both bounds are inclusive and are written
        ' in day-month-year order.
        If chbUsarFechas.Checked Then
            Condiciones += " And "
            Condiciones += " (Fecha >= '" & Format(dtpFechaDesde.Value, "dd-MM-yyyy") & "'" _
                         & " And Fecha <= '" & Format(dtpFechaHasta.Value, "dd-MM-yyyy") & "') "
        End If

        ' Numeric text becomes an exact match on IdCompraE: "120" adds "IdCompraE = 120". Other
        ' text becomes a substring search on the supplier name: "A'B" adds "[ProveedorNombre] like
        ' '%A''B%'", because single quotes are doubled.
        If IsNumeric(tbBuscar.Text.Trim) Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones & "IdCompraE = " + tbBuscar.Text.Trim
        ElseIf tbBuscar.Text.Trim.Length > 0 Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones & "[ProveedorNombre] like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
        End If

        ' A fixed sort on IdCompraE keeps each page's contents consistent between page moves.
        OrdenadoPor = "[IdCompraE]"
    End Sub
    ''' <summary>
    ''' Hides loaded rows whose folio or supplier name does not contain the search text, the two
    ''' fields the Enter search looks in. The grid is hidden during the loop so it does not repaint
    ''' row by row. Any exception for a row is swallowed, so
    ''' that row keeps its previous visibility.
    ''' </summary>
    Private Sub FiltrarGrid()
        Dim p As Integer
        If tbBuscar.Text.Trim > "" Then
            dgvRegistros.Visible = False
            For p = 0 To dgvRegistros.Rows.Count - 1
                Try
                    If CStr(dgvRegistros(dgr_IdCompraE, p).Value).Contains(tbBuscar.Text.Trim) OrElse CStr(dgvRegistros(dgr_AlmacenProveedor, p).Value).Contains(tbBuscar.Text.Trim) Then
                        dgvRegistros.Rows(p).Visible = True
                    Else
                        ' The current cell is cleared first because DataGridView refuses to hide
                        ' the row that holds the current cell.
                        dgvRegistros.CurrentCell = Nothing
                        dgvRegistros.Rows(p).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next
            dgvRegistros.Visible = True
        Else
            ' An empty search box makes every loaded row visible again.
            For p = 0 To dgvRegistros.Rows.Count - 1
                Try
                    dgvRegistros.Rows(p).Visible = True
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reloads the page number shown in tbPagina with the current filters. It runs after each child
    ''' form closes and when tbActualizar receives "A". Text that is not a number leaves Pagina at
    ''' 0, which is passed on unchanged.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Dim Pagina As Integer = 0
        Dim TotalPaginas As Integer = 0

        Dim Campos = Nothing
        Dim Condiciones = Nothing
        Dim OrdenadoPor = Nothing

        ' The wait cursor is set and DoEvents is called before the blocking query, so the cursor
        ' change is painted first.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then Pagina = CInt(tbPagina.Text.Trim)

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla,
                                Campos, Condiciones, OrdenadoPor, dgvRegistros,
                                dgr_Columnas, Pagina, lTamañoDePagina, TotalPaginas)

        ' The page boxes are refilled from the variables after the call, so they show whatever
        ' page and total the query reported.
        tbPagina.Text = Pagina
        tbPaginas.Text = TotalPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Always requests page 1. Load and BuscarInformacion go through
    ''' here, and it also refreshes the total page count.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Dim Pagina As Integer = 1
        Dim TotalPaginas As Integer = 0

        Dim Campos = Nothing
        Dim Condiciones = Nothing
        Dim OrdenadoPor = Nothing

        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla,
                                 Campos, Condiciones, OrdenadoPor, dgvRegistros,
                                 dgr_Columnas, Pagina, lTamañoDePagina, TotalPaginas)

        tbPagina.Text = Pagina
        tbPaginas.Text = TotalPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Jumps to the page count left in tbPaginas by the previous query. If tbPaginas reads "7",
    ''' page 7 is requested.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Dim Pagina As Integer = 0
        Dim TotalPaginas As Integer = 0

        Dim Campos = Nothing
        Dim Condiciones = Nothing
        Dim OrdenadoPor = Nothing

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPaginas.Text) Then Int32.TryParse(tbPaginas.Text, Pagina)
        If Pagina > CInt(tbPaginas.Text.Trim) Then Pagina = CInt(tbPaginas.Text.Trim)

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla,
                                 Campos, Condiciones, OrdenadoPor, dgvRegistros,
                                 dgr_Columnas, Pagina, lTamañoDePagina, TotalPaginas)

        tbPagina.Text = Pagina
        tbPaginas.Text = TotalPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps back one page and never below 1. On page 1 the value drops to 0 and is raised back to
    ''' 1, so page 1 is simply reloaded.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Dim Pagina As Integer = 0
        Dim TotalPaginas As Integer = 0

        Dim Campos = Nothing
        Dim Condiciones = Nothing
        Dim OrdenadoPor = Nothing

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then Int32.TryParse(tbPagina.Text, Pagina)
        Pagina -= 1
        If Pagina < 1 Then Pagina = 1

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla,
                                 Campos, Condiciones, OrdenadoPor, dgvRegistros,
                                 dgr_Columnas, Pagina, lTamañoDePagina, TotalPaginas)

        tbPagina.Text = Pagina
        tbPaginas.Text = TotalPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps forward one page, capped at the total from the previous query. On page 3 of 3, the
    ''' value 4 is cut back to 3. With a total of 0 the request is for page 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Dim Pagina As Integer = 0
        Dim TotalPaginas As Integer = 0

        Dim Campos = Nothing
        Dim Condiciones = Nothing
        Dim OrdenadoPor = Nothing

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then Int32.TryParse(tbPagina.Text, Pagina)
        Pagina += 1

        If IsNumeric(tbPaginas.Text) Then Int32.TryParse(tbPaginas.Text, TotalPaginas)
        If Pagina > TotalPaginas Then Pagina = TotalPaginas

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla,
                                 Campos, Condiciones, OrdenadoPor, dgvRegistros,
                                 dgr_Columnas, Pagina, lTamañoDePagina, TotalPaginas)

        tbPagina.Text = Pagina
        tbPaginas.Text = TotalPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(Esconder As Boolean)

    End Sub
    ''' <summary>
    ''' Resets the page box before querying so the search results start from their first page.
    ''' </summary>
    Private Sub BuscarInformacion()
        tbPagina.Text = "1"
        AccionTeclaInicio()
    End Sub
    ''' <summary>
    ''' Opens the conversion form with Registro 0 and ProcesoDeOperacion 2. Rows.Count is never
    ''' negative, so only gRenglon gates this call. The grid reloads once the dialog closes.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        Dim Folio As Integer = 0

        If dgvRegistros.Rows.Count >= 0 AndAlso gRenglon >= 0 Then

            With New frmConvertirProducto
                With .UcConvertirProducto1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .DGyCP = pDGyCP
                    .Almacen = pAlmacen
                    .AlmacenNombre = pAlmacenNombre
                    .Usuario = pUsuario
                    .Registro = Folio
                    .ProcesoDeOperacion = 2
                End With
                .UcConvertirProducto1.InicializarControl()
                .StartPosition = FormStartPosition.CenterScreen
                .WindowState = FormWindowState.Maximized
                .Tag = Me.Tag
                .ShowDialog(Me)
                AccionPaginaEspecifica()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Needs at least one row and a valid gRenglon. Opens frmConvertirMBC centred on this control
    ''' in a normal window with ProcesoDeOperacion 4, then reloads the current page.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim Folio As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Folio = dgvRegistros(dgr_IdCompraE, gRenglon).Value

            With New frmConvertirMBC
                With .UcConvertirMBC1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .DGyCP = pDGyCP
                    .Almacen = pAlmacen
                    .AlmacenNombre = pAlmacenNombre
                    .Usuario = pUsuario
                    .Registro = Folio
                    .ProcesoDeOperacion = 4
                End With
                .StartPosition = FormStartPosition.CenterParent
                .WindowState = FormWindowState.Normal
                .Tag = Me.Tag
                .ShowDialog(Me)
                AccionPaginaEspecifica()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens frmConvertirMBC maximized for the IdCompraE of row gRenglon with ProcesoDeOperacion 7,
    ''' then reloads the current page. Double-clicking a row gets here too.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim Folio As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Folio = dgvRegistros(dgr_IdCompraE, gRenglon).Value

            With New frmConvertirMBC
                With .UcConvertirMBC1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .DGyCP = pDGyCP
                    .Almacen = pAlmacen
                    .AlmacenNombre = pAlmacenNombre
                    .Usuario = pUsuario
                    .Registro = Folio
                    .ProcesoDeOperacion = 7
                End With
                .StartPosition = FormStartPosition.CenterParent
                .WindowState = FormWindowState.Maximized
                .Tag = Me.Tag
                .ShowDialog(Me)
                AccionPaginaEspecifica()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same steps as ClickEnBotonConsultar except ProcesoDeOperacion is 3. The button is only
    ''' enabled for rows whose Situacion is not "I".
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim Folio As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Folio = dgvRegistros(dgr_IdCompraE, gRenglon).Value

            With New frmConvertirMBC
                With .UcConvertirMBC1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .DGyCP = pDGyCP
                    .Almacen = pAlmacen
                    .AlmacenNombre = pAlmacenNombre
                    .Usuario = pUsuario
                    .Registro = Folio
                    .ProcesoDeOperacion = 3
                End With
                .StartPosition = FormStartPosition.CenterParent
                .WindowState = FormWindowState.Maximized
                .Tag = Me.Tag
                .ShowDialog(Me)
                AccionPaginaEspecifica()
                .Dispose()
            End With
        End If
    End Sub
End Class
