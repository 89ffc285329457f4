Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class ucGruposOEmpresas

    ''' <summary>
    ''' Starts as True. InicializarControl sets it to True and then straight back to False, so it is
    ''' False once the host has initialized the control.
    ''' </summary>
    Private pCargando As Boolean = True
    ''' <summary>
    ''' Database name that every group-paging and customer query receives and that is copied into
    ''' each detail form. It is stored only through the BaseDeDatos property.
    ''' </summary>
    Private pBDD As String
    Private pSRV As String
    ''' <summary>
    ''' Passed on unchanged to the group form when adding, editing or viewing. The delete path does
    ''' not hand it over.
    ''' </summary>
    Private pDGyCP As DataSet
    Private pUsuario As String
    Private pColumnaGOE As Integer
    ''' <summary>
    ''' Row index of the last group row clicked. It starts at 0, so Modifica, Consultar and Borrar
    ''' act on the first row until a row is clicked. It is not reset when the grid is reloaded, so
    ''' after paging it points at the same position on the new page.
    ''' </summary>
    Private pRenglonGOE As Integer
    Dim gColumnaC As Integer
    Dim gRenglonC As Integer
    ''' <summary>
    ''' Class-level page counter. Each paging method declares a local lPagina that hides this field,
    ''' so those methods neither read nor change it.
    ''' </summary>
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Page size sent on every PaginarGruposOEmpresas call. Changing it changes how many groups
    ''' each page request asks for.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    'reporte columnas
    '0 Empresa
    '1 RFC
    '2 Nombre
    '3 Calle
    '4 NoExterior
    '5 NoInterior
    '6 Pais
    '7 PaisNombre
    '8 Estado
    '9 EstadoNombre
    '10 Municipio
    '11 MunicipioNombre
    '12 Colonia
    '13 ColoniaNombre
    '14 Localidad
    '15 CodigoPostal
    '16 Referencia
    '17 Telefono1
    '18 Telefono2
    '19 PaginaWeb
    '20 EMail1
    '21 EMail2
    '22 LimiteDeCredito
    '23 ListaAsignada
    '24 Activo
    '25 Usuario
    '26 FechaDeActualizacion
    
    Const goe_Empresa As Integer = 0
    Const goe_RFC As Integer = 1
    Const goe_Nombre As Integer = 2
    Const goe_Calle As Integer = 3
    Const goe_NoExterior As Integer = 4
    Const goe_NoInterior As Integer = 5
    Const goe_Pais As Integer = 6
    Const goe_PaisNombre As Integer = 7
    Const goe_Estado As Integer = 8
    Const goe_EstadoNombre As Integer = 9
    Const goe_Municipio As Integer = 10
    Const goe_MunicipioNombre As Integer = 11
    Const goe_Colonia As Integer = 12
    Const goe_ColoniaNombre As Integer = 13
    Const goe_Localidad As Integer = 14
    Const goe_CP As Integer = 15
    Const goe_Referencia As Integer = 16
    Const goe_Telefono1 As Integer = 17
    Const goe_Telefono2 As Integer = 18
    Const goe_PaginaWeb As Integer = 19
    Const goe_EMail1 As Integer = 20
    Const goe_EMail2 As Integer = 21
    Const goe_LimiteDeCredito As Integer = 22
    Const goe_ListaAsignada As Integer = 23
    Const goe_Activo As Integer = 24
    Const goe_Usuario As Integer = 25
    Const goe_FechaDeActualizacion As Integer = 26
    ''' <summary>
    ''' The goe_ indices must follow the order in which the designer adds the columns to
    ''' dgvGruposOEmpresas. goe_Columnas is used as the upper bound of the row array in
    ''' LlenarGridGruposOEmpresas. VB array bounds are inclusive, so that array has 28 slots.
    ''' </summary>
    Const goe_Columnas As Integer = 27

    Const cli_Cliente As Integer = 0
    Const cli_RFC As Integer = 1
    Const cli_Nombre As Integer = 2
    Const cli_LimiteDeCredito As Integer = 3
    Const cli_ListaAsignada As Integer = 4
    ''' <summary>
    ''' These indices match the first five columns of dgvClientes. The sixth column, dgvConsultar,
    ''' has no constant and ConsultarClientes leaves it unset. Used as a bound, cli_Columnas gives a
    ''' six-element array, one slot per grid column.
    ''' </summary>
    Const cli_Columnas As Integer = 5

    ''' <summary>
    ''' Service object behind every page request for the group grid. It is created with the control
    ''' and reused for all calls.
    ''' </summary>
    Private oMantEmpresas As New clsAVI7N.clsMantEmpresas
    ''' <summary>
    ''' Service object that returns a group's customers for the lower grid.
    ''' </summary>
    Private oMantClientes As New clsAVI7N.clsMantClientes

    ''' <summary>
    ''' The four write-only properties only store values. The host has to set them before the first
    ''' search or button click, because every query and every opened form reads the stored fields
    ''' and nothing here checks them.
    ''' </summary>
    WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property

    WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' Any click on a data row remembers that row for the toolbar buttons. Header clicks have
    ''' RowIndex -1 and leave the remembered row unchanged. Only a click in the IdEmpresa button
    ''' column reloads the lower customer grid.
    ''' </summary>
    Private Sub dgvGruposOEmpresas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGruposOEmpresas.CellClick
        If e.RowIndex >= 0 Then
            pRenglonGOE = e.RowIndex
        End If
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvGruposOEmpresas.Columns(e.ColumnIndex).Name = "dgvIdEmpresa" Then
                Dim StrEmpresa As Integer = 0
                ' Column 0 holds the Empresa value written by LlenarGridGruposOEmpresas. Assigning
                ' it to an Integer relies on VB's implicit conversion of the cell's Object value.
                StrEmpresa = dgvGruposOEmpresas.Item(0, e.RowIndex).Value
                ConsultarClientes(StrEmpresa)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both the Cliente button column and the Consultar button column open the same customer
    ''' detail. The id is always read from column 0, cli_Cliente, whichever of the two was clicked.
    ''' </summary>
    Private Sub dgvClientes_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvClientes.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvClientes.Columns(e.ColumnIndex).Name = "dgvCliente" _
                Or dgvClientes.Columns(e.ColumnIndex).Name = "dgvConsultar" Then
                Dim StrCliente As Integer = 0
                StrCliente = dgvClientes.Item(0, e.RowIndex).Value
                ConsultarCliente(StrCliente)
            End If
        End If
    End Sub

    Private Sub btnAgregar_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregar.Click
        ClickEnBotonAgregar()
    End Sub

    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    Private Sub btnConsultar_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub

    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        ClickEnBotonEliminar()
    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        ' Buscar always restarts at page 1 with the current search text, so a new search never
        ' reuses the page number of the previous one.
        AccionTeclaInicio()
    End Sub

    ''' <summary>
    ''' Reloads whatever page number is typed in tbPagina with the current filter. Every
    ''' dialog-opening method calls it afterwards so the grid reflects what the dialog changed.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DSGruposOEmpresas As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lId As Integer = 0
        Dim lNombre As Object = Nothing

        ' For example, tbPagina "3" requests page 3. Text that is not numeric leaves the local
        ' page at 0 for the request.
        If IsNumeric(tbPagina.Text) Then
            lPagina = CType(tbPagina.Text.Trim, Integer)
        End If

        ' The grid is filled row by row rather than bound. DataSource is cleared first because
        ' DataGridView does not allow Rows.Clear while it is data-bound.
        dgvGruposOEmpresas.DataSource = Nothing
        dgvGruposOEmpresas.Rows.Clear()

        ' The search text picks the filter. Numeric text such as "42" sends id 42 and leaves
        ' lNombre Nothing. Any other text, such as " Norte ", sends the trimmed name "Norte" with
        ' id 0.
        If IsNumeric(tbGrupoOEmpresa.Text) Then
            lId = CType(tbGrupoOEmpresa.Text, Integer)
        Else
            lNombre = tbGrupoOEmpresa.Text.Trim
        End If

        ' lPaginas goes in as 0, and whatever it holds after the call is what tbPaginas displays.
        DSGruposOEmpresas = oMantEmpresas.PaginarGruposOEmpresas(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lId, lNombre)
        ' Rows are shown only when the result has a "Registros" table with at least one row. A
        ' present but empty table sets the shown page to 0 and leaves the grid empty. A missing
        ' table keeps the requested page number.
        If DSGruposOEmpresas.Tables.Contains("Registros") Then
            If DSGruposOEmpresas.Tables("Registros").Rows.Count > 0 Then
                LlenarGridGruposOEmpresas(DSGruposOEmpresas)
                dgvGruposOEmpresas.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        ' Both boxes are rewritten from the values used in the request, so the next arrow or
        ' Buscar click starts from them.
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        ' The wait cursor and the DoEvents calls around the query let the cursor change paint
        ' while the call blocks the UI thread.
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Loads page 1 with the current filter, whatever tbPagina shows.
    ''' </summary>
    Private Sub AccionTeclaInicio()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DSGruposOEmpresas As New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lId As Integer = 0
        Dim lNombre As Object = Nothing

        dgvGruposOEmpresas.DataSource = Nothing
        dgvGruposOEmpresas.Rows.Clear()

        If IsNumeric(tbGrupoOEmpresa.Text) Then
            lId = CType(tbGrupoOEmpresa.Text, Integer)
        Else
            lNombre = tbGrupoOEmpresa.Text.Trim
        End If

        DSGruposOEmpresas = oMantEmpresas.PaginarGruposOEmpresas(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lId, lNombre)
        If DSGruposOEmpresas.Tables.Contains("Registros") Then
            If DSGruposOEmpresas.Tables("Registros").Rows.Count > 0 Then
                LlenarGridGruposOEmpresas(DSGruposOEmpresas)
                dgvGruposOEmpresas.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Loads the last page by taking the page count shown in tbPaginas as the page to request.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DSGruposOEmpresas As New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lId As Integer = 0
        Dim lNombre As Object = Nothing

        dgvGruposOEmpresas.DataSource = Nothing
        dgvGruposOEmpresas.Rows.Clear()

        ' For example, tbPaginas "7" requests page 7. A non-numeric count keeps the starting value
        ' of 1.
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPagina)

        End If

        If lPagina > CType(tbPaginas.Text.Trim, Integer) Then
            lPagina = CType(tbPaginas.Text.Trim, Integer)
        End If

        If IsNumeric(tbGrupoOEmpresa.Text) Then
            lId = CType(tbGrupoOEmpresa.Text, Integer)
        Else
            lNombre = tbGrupoOEmpresa.Text.Trim
        End If

        DSGruposOEmpresas = oMantEmpresas.PaginarGruposOEmpresas(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lId, lNombre)
        If DSGruposOEmpresas.Tables.Contains("Registros") Then
            If DSGruposOEmpresas.Tables("Registros").Rows.Count > 0 Then
                LlenarGridGruposOEmpresas(DSGruposOEmpresas)
                dgvGruposOEmpresas.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Steps back one page from tbPagina and never goes below 1. For example, "4" requests page 3,
    ''' while "1" becomes 0, is raised to 1, and reloads the first page.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DSGruposOEmpresas As New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lId As Integer = 0
        Dim lNombre As Object = Nothing

        dgvGruposOEmpresas.DataSource = Nothing
        dgvGruposOEmpresas.Rows.Clear()

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)

        End If

        lPagina = lPagina - 1

        ' The floor also catches a page of 0 left by an earlier empty result: 0 - 1 = -1 is raised
        ' to 1.
        If lPagina < 1 Then
            lPagina = 1
        End If

        If IsNumeric(tbGrupoOEmpresa.Text) Then
            lId = CType(tbGrupoOEmpresa.Text, Integer)
        Else
            lNombre = tbGrupoOEmpresa.Text.Trim
        End If

        DSGruposOEmpresas = oMantEmpresas.PaginarGruposOEmpresas(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lId, lNombre)
        If DSGruposOEmpresas.Tables.Contains("Registros") Then
            If DSGruposOEmpresas.Tables("Registros").Rows.Count > 0 Then
                LlenarGridGruposOEmpresas(DSGruposOEmpresas)
                dgvGruposOEmpresas.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Steps forward one page, capped at the count shown in tbPaginas. For example, page 3 of 5
    ''' requests 4, and page 5 of 5 becomes 6 and is cut back to 5.
    ''' </summary>
    Private Sub AccionFlechaDerecha()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim DSGruposOEmpresas As New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lId As Integer = 0
        Dim lNombre As Object = Nothing

        dgvGruposOEmpresas.DataSource = Nothing
        dgvGruposOEmpresas.Rows.Clear()

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina = lPagina + 1

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If

        ' When tbPaginas shows 0 after an empty result, this cap sets the requested page to 0.
        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If

        If IsNumeric(tbGrupoOEmpresa.Text) Then
            lId = CType(tbGrupoOEmpresa.Text, Integer)
        Else
            lNombre = tbGrupoOEmpresa.Text.Trim
        End If

        DSGruposOEmpresas = oMantEmpresas.PaginarGruposOEmpresas(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, lId, lNombre)
        If DSGruposOEmpresas.Tables.Contains("Registros") Then
            If DSGruposOEmpresas.Tables("Registros").Rows.Count > 0 Then
                LlenarGridGruposOEmpresas(DSGruposOEmpresas)
                dgvGruposOEmpresas.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub


    ''' <summary>
    ''' Opens the group form in add mode (ProcesoDeOperacion 2) with no group id. The connection
    ''' values are set before InicializarControl, the form stays hidden until the modal ShowDialog,
    ''' and the current page is reloaded after it closes.
    ''' </summary>
    Private Sub ClickEnBotonAgregar()
        Dim frmGrupoOEmpresa As New frmGrupoOEmpresa
        frmGrupoOEmpresa.Visible = False
        frmGrupoOEmpresa.UcGrupoOEmpresa1.Servidor = pSRV
        frmGrupoOEmpresa.UcGrupoOEmpresa1.BaseDeDatos = pBDD
        frmGrupoOEmpresa.UcGrupoOEmpresa1.DGyCP = pDGyCP
        frmGrupoOEmpresa.UcGrupoOEmpresa1.NombreDeUsuario = pUsuario
        frmGrupoOEmpresa.UcGrupoOEmpresa1.ProcesoDeOperacion = 2
        frmGrupoOEmpresa.UcGrupoOEmpresa1.InicializarControl()
        frmGrupoOEmpresa.WindowState = FormWindowState.Normal
        frmGrupoOEmpresa.StartPosition = FormStartPosition.CenterScreen
        frmGrupoOEmpresa.Tag = Me.Tag
        frmGrupoOEmpresa.ShowDialog(Me)
        AccionPaginaEspecifica()
    End Sub

    ''' <summary>
    ''' Edit mode (ProcesoDeOperacion 3). The group id is taken from column 0 of the remembered row
    ''' and passed as Cliente. The Rows.Count check skips the whole step on an empty grid.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim lIdCliente As Integer = 0
        If dgvGruposOEmpresas.Rows.Count > 0 Then
            If pRenglonGOE >= 0 AndAlso pRenglonGOE < dgvGruposOEmpresas.Rows.Count Then
                lIdCliente = dgvGruposOEmpresas.Item(0, pRenglonGOE).Value
                Dim frmGrupoOEmpresa As New frmGrupoOEmpresa
                frmGrupoOEmpresa.Visible = False
                frmGrupoOEmpresa.UcGrupoOEmpresa1.Servidor = pSRV
                frmGrupoOEmpresa.UcGrupoOEmpresa1.BaseDeDatos = pBDD
                frmGrupoOEmpresa.UcGrupoOEmpresa1.DGyCP = pDGyCP
                frmGrupoOEmpresa.UcGrupoOEmpresa1.NombreDeUsuario = pUsuario
                frmGrupoOEmpresa.UcGrupoOEmpresa1.Cliente = lIdCliente
                frmGrupoOEmpresa.UcGrupoOEmpresa1.ProcesoDeOperacion = 3
                frmGrupoOEmpresa.UcGrupoOEmpresa1.InicializarControl()
                frmGrupoOEmpresa.WindowState = FormWindowState.Normal
                frmGrupoOEmpresa.StartPosition = FormStartPosition.CenterScreen
                frmGrupoOEmpresa.Tag = Me.Tag
                frmGrupoOEmpresa.ShowDialog(Me)
                AccionPaginaEspecifica()
            End If
        End If
    End Sub

    ''' <summary>
    ''' View mode (ProcesoDeOperacion 8): the same steps as edit, with the record shown read-only,
    ''' then reloads the current page.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim lIdCliente As Integer = 0
        If dgvGruposOEmpresas.Rows.Count > 0 Then
            If pRenglonGOE >= 0 AndAlso pRenglonGOE < dgvGruposOEmpresas.Rows.Count Then
                lIdCliente = dgvGruposOEmpresas.Item(0, pRenglonGOE).Value
                Dim frmGrupoOEmpresa As New frmGrupoOEmpresa
                frmGrupoOEmpresa.Visible = False
                frmGrupoOEmpresa.UcGrupoOEmpresa1.Servidor = pSRV
                frmGrupoOEmpresa.UcGrupoOEmpresa1.BaseDeDatos = pBDD
                frmGrupoOEmpresa.UcGrupoOEmpresa1.DGyCP = pDGyCP
                frmGrupoOEmpresa.UcGrupoOEmpresa1.NombreDeUsuario = pUsuario
                frmGrupoOEmpresa.UcGrupoOEmpresa1.Cliente = lIdCliente
                frmGrupoOEmpresa.UcGrupoOEmpresa1.ProcesoDeOperacion = 8
                frmGrupoOEmpresa.UcGrupoOEmpresa1.InicializarControl()
                frmGrupoOEmpresa.WindowState = FormWindowState.Normal
                frmGrupoOEmpresa.StartPosition = FormStartPosition.CenterScreen
                frmGrupoOEmpresa.Tag = Me.Tag
                frmGrupoOEmpresa.ShowDialog(Me)
                AccionPaginaEspecifica()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete mode (ProcesoDeOperacion 4). Unlike the other three paths it sets neither DGyCP nor
    ''' CenterScreen. The current page is reloaded afterwards so a removed group drops out of the
    ''' grid.
    ''' </summary>
    Private Sub ClickEnBotonEliminar()
        Dim lIdCliente As Integer = 0
        If dgvGruposOEmpresas.Rows.Count > 0 Then
            If pRenglonGOE >= 0 AndAlso pRenglonGOE < dgvGruposOEmpresas.Rows.Count Then
                lIdCliente = dgvGruposOEmpresas.Item(0, pRenglonGOE).Value
                Dim frmGrupoOEmpresa As New frmGrupoOEmpresa
                frmGrupoOEmpresa.Visible = False
                frmGrupoOEmpresa.UcGrupoOEmpresa1.Servidor = pSRV
                frmGrupoOEmpresa.UcGrupoOEmpresa1.BaseDeDatos = pBDD
                frmGrupoOEmpresa.UcGrupoOEmpresa1.NombreDeUsuario = pUsuario
                frmGrupoOEmpresa.UcGrupoOEmpresa1.Cliente = lIdCliente
                frmGrupoOEmpresa.UcGrupoOEmpresa1.ProcesoDeOperacion = 4
                frmGrupoOEmpresa.UcGrupoOEmpresa1.InicializarControl()
                frmGrupoOEmpresa.WindowState = FormWindowState.Normal
                frmGrupoOEmpresa.Tag = Me.Tag
                frmGrupoOEmpresa.ShowDialog(Me)
                AccionPaginaEspecifica()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the customer detail modally in the editor's consultation mode (8, as the other callers of
    ''' ucCliente pass it) with the clicked customer id. Nothing is reloaded after it closes.
    ''' </summary>
    Private Sub ConsultarCliente(ByVal Cliente As Integer)
        Dim frmCliente As New frmCliente
        frmCliente.Visible = False
        frmCliente.UcCliente1.Servidor = pSRV
        frmCliente.UcCliente1.BaseDeDatos = pBDD
        frmCliente.UcCliente1.DGyCP = pDGyCP
        frmCliente.UcCliente1.NombreDeUsuario = pUsuario
        frmCliente.UcCliente1.Cliente = Cliente
        frmCliente.UcCliente1.ProcesoDeOperacion = 8
        frmCliente.UcCliente1.InicializarControl()
        frmCliente.WindowState = FormWindowState.Normal
        frmCliente.Tag = Me.Tag
        Call frmCliente.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Replaces the lower grid with the customers of one group. The id comes from the group grid's
    ''' IdEmpresa button column.
    ''' </summary>
    Private Sub ConsultarClientes(ByVal IdEmpresa As Integer)

        Dim lrCliente As OleDbDataReader = Nothing

        dgvClientes.DataSource = Nothing
        dgvClientes.Rows.Clear()

        lrCliente = oMantClientes.ConsultaClientesPorEmpresa(pBDD, pSRV, IdEmpresa)
        ' With no rows the grid stays empty after the clear above. Otherwise each Read appends one
        ' row and fills it by column index.
        If lrCliente.HasRows Then
            While lrCliente.Read
                Dim objCliente(cli_Columnas) As Object
                ' Adding a blank array appends a row, and Rows.Count - 1 then addresses it. This
                ' works because AllowUserToAddRows is False, so there is no new-row placeholder at
                ' the end of the grid.
                dgvClientes.Rows.Add(objCliente)
                dgvClientes.Item(cli_Cliente, dgvClientes.Rows.Count - 1).Value = lrCliente("Cliente")
                ' RFC, Nombre and ListaAsignada are trimmed text. Cliente and LimiteDeCredito keep
                ' the value type the reader returns.
                dgvClientes.Item(cli_RFC, dgvClientes.Rows.Count - 1).Value = lrCliente("RFC").ToString.Trim
                dgvClientes.Item(cli_Nombre, dgvClientes.Rows.Count - 1).Value = lrCliente("Nombre").ToString.Trim
                dgvClientes.Item(cli_LimiteDeCredito, dgvClientes.Rows.Count - 1).Value = lrCliente("LimiteDeCredito")
                dgvClientes.Item(cli_ListaAsignada, dgvClientes.Rows.Count - 1).Value = lrCliente("ListaAsignada").ToString.Trim
            End While
        End If
        lrCliente.Close()
    End Sub

    ''' <summary>
    ''' The host calls this public entry point after setting the properties. Here it only toggles
    ''' pCargando and loads no data.
    ''' </summary>
    Public Sub InicializarControl()
        pCargando = True
        pCargando = False
    End Sub

    ''' <summary>
    ''' Appends one grid row per row of the "Registros" table. Name and address texts, the
    ''' reference, the web page and the e-mails are trimmed. Ids, phones, credit, list, Activo, user
    ''' and date are stored as the table holds them.
    ''' </summary>
    Private Sub LlenarGridGruposOEmpresas(ByVal DS As DataSet)
        Dim objGOE(goe_Columnas) As String
        For Each RowGruposOEmpresas As DataRow In DS.Tables("Registros").Rows
            Dim lTotal As Decimal = 0
            Dim lAnticipo As Decimal = 0
            Dim lPagado As Decimal = 0
            Dim lSaldo As Decimal = 0
            ' These reads require the table to contain TotalFinalMN, Anticipo, TotalPagado and
            ' Saldo, because the DataRow indexer throws for an unknown column name. IIf evaluates
            ' both branches, and a DBNull or non-numeric value becomes 0. For example, 12.5 gives
            ' 12.5 and DBNull gives 0.
            lTotal = IIf(IsNumeric(RowGruposOEmpresas("TotalFinalMN")), RowGruposOEmpresas("TotalFinalMN"), 0)
            lAnticipo = IIf(IsNumeric(RowGruposOEmpresas("Anticipo")), RowGruposOEmpresas("Anticipo"), 0)
            lPagado = IIf(IsNumeric(RowGruposOEmpresas("TotalPagado")), RowGruposOEmpresas("TotalPagado"), 0)
            lSaldo = IIf(IsNumeric(RowGruposOEmpresas("Saldo")), RowGruposOEmpresas("Saldo"), 0)

            With dgvGruposOEmpresas
                .Rows.Add(objGOE)
                ' Literal indices 0 to 9 and 16 are mixed with the goe_ constants. Both have to
                ' agree with the designer's column order, or values land under the wrong header.
                .Item(0, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Empresa")
                .Item(1, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("RFC")
                .Item(2, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Nombre").ToString.Trim
                .Item(3, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Calle").ToString.Trim
                .Item(4, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("NoExterior").ToString.Trim
                .Item(5, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("NoInterior").ToString.Trim
                .Item(6, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Pais")
                .Item(7, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("PaisNombre").ToString.Trim
                .Item(8, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Estado")
                .Item(9, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("EstadoNombre").ToString.Trim
                ' MunicipioNombre, unlike the other name columns, is stored without trimming.
                .Item(goe_Municipio, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Municipio")
                .Item(goe_MunicipioNombre, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("MunicipioNombre")
                .Item(goe_Colonia, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Colonia")
                .Item(goe_ColoniaNombre, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("ColoniaNombre").ToString.Trim
                .Item(goe_Localidad, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Localidad").ToString.Trim
                .Item(goe_CP, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("CodigoPostal")
                .Item(16, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Referencia").ToString.Trim
                .Item(goe_Telefono1, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Telefono1")
                .Item(goe_Telefono2, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Telefono2")
                .Item(goe_PaginaWeb, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("PaginaWeb").ToString.Trim
                .Item(goe_EMail1, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("EMail1").ToString.Trim
                .Item(goe_EMail2, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("EMail2").ToString.Trim
                .Item(goe_LimiteDeCredito, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("LimiteDeCredito")
                .Item(goe_ListaAsignada, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("ListaAsignada")
                ' Activo goes into the check-box column. Its value needs to be one the check box
                ' cell can show as checked or unchecked.
                .Item(goe_Activo, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Activo")
                .Item(goe_Usuario, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("Usuario")
                .Item(goe_FechaDeActualizacion, dgvGruposOEmpresas.Rows.Count - 1).Value = RowGruposOEmpresas("FechaDeActualizacion")
            End With

        Next
    End Sub


End Class
