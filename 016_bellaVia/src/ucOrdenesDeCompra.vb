''' <summary>
''' Lists a warehouse's purchase orders a page at a time and opens the dialogs that create, view,
''' delete and print them. The host sets the write-only connection, warehouse, user and currency
''' properties and then calls InicializarControl. Those values are forwarded unchanged to every
''' PaginarPedidos query and every child form. A search runs btnProcesarClick, which loads page 1
''' when the grid is empty and otherwise reloads the page number typed in tbPagina, or page 1 when
''' that page holds no order under the filters. Each fetch
''' method builds supplier, status and date filters from the controls and hands the Pedidos table to
''' MoverInformacionAPantalla. The row last entered in the grid (pRenglon) is the one that delete,
''' view and print act on, and the chosen filters are written with SaveSetting after each search.
''' </summary>
Public Class ucOrdenesDeCompra
    Dim pCargando As Boolean = True


#Region " UserControl_InicializarControl "
    ''' <summary>
    ''' The write-only properties below only store their values, and nothing reads them until
    ''' InicializarControl, a search or a button click, so the host must set all of them first.
    ''' pServidor and pBaseDeDatos go to every PaginarPedidos call and become SRV and BDD on each
    ''' child form.
    ''' </summary>
    Private pServidor As String = Nothing
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    Private pBaseDeDatos As String = Nothing
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    ''' <summary>
    ''' The DataSet is held as given and handed to the add, view and delete forms and to printing,
    ''' so all of them share the same instance.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            DGyCP = pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' Sent to PaginarPedidos as the warehouse to list, and to the child forms; 0 until the host
    ''' sets it.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as Nothing, and InicializarControl calls Trim on it, so AlmacenNombre must be set
    ''' before InicializarControl runs.
    ''' </summary>
    Private pAlmacenNombre As String = Nothing
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Private pUsuario As String = Nothing
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    ''' <summary>
    ''' Declared with no type, so it is an Object that accepts any value; it is passed unchanged to
    ''' the child forms and to MostrarOrdenDeCompra.
    ''' </summary>
    Private pPFIJO = Nothing
    Public WriteOnly Property PFIJO()
        Set(ByVal value)
            pPFIJO = value
        End Set
    End Property
    Private pMonedaNacional As String = ""
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            pMonedaNacional = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' This only enables the date panel and colours the toggle. The fetch methods read the dates
    ''' only while chbPorFecha is Checked, so the checkbox, not the panel, decides whether a date
    ''' filter is sent.
    ''' </summary>
    Private Sub chbPorFecha_CheckedChanged(sender As Object, e As EventArgs) Handles chbPorFecha.CheckedChanged
        If chbPorFecha.Checked Then
            chbPorFecha.BackColor = Color.Orange
            pnlFechas.Enabled = True
        Else
            chbPorFecha.BackColor = SystemColors.Control
            pnlFechas.Enabled = False
        End If
    End Sub

    Private Sub dgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellClick
        ' Clicks on column or row headers report an index of -1 and are ignored.
        If (Not (e.ColumnIndex < 0 OrElse e.RowIndex < 0)) Then
            ' Columns are matched by the Name given in the designer, so renaming a column silently
            ' stops this click from doing anything.
            If dgvPedidos.Columns(e.ColumnIndex).Name = "dgvIdPedidoE" Then
                ' CellEnter and RowEnter have already set pRenglon to the clicked row, so the
                ' order opened is the one on this row.
                btnConsultarClick()
            ElseIf dgvPedidos.Columns(e.ColumnIndex).Name = "dgvEstatus" Then
                MsgBox("El Estado del registro puede ser uno de los dos siguientes:" + vbCrLf + "S = Solicitado" + vbCrLf + "R = Recibido", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ESTADO")
            End If
            dgvPedidos.AutoResizeColumns()
        End If
    End Sub
    Private pColumna As Integer = 0
    Private pRenglon As Integer = 0
    Private Sub dgvPedidos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' The form's properties must be set before InicializarControl, and InicializarControl must run
    ''' before ShowDialog. ProcesoDeOperacion 2 opens the form for a new order. After the modal
    ''' dialog closes, the current page is reloaded whether or not anything was saved, so a new
    ''' order shows up without another search.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim OCo As New frmOrdenDeCompra
        OCo.UcOrdenDeCompra1.SRV = pServidor
        OCo.UcOrdenDeCompra1.BDD = pBaseDeDatos
        OCo.UcOrdenDeCompra1.DGyCP = pDGyCP
        OCo.UcOrdenDeCompra1.Almacen = pAlmacen
        OCo.UcOrdenDeCompra1.Usuario = pUsuario
        OCo.UcOrdenDeCompra1.PFIJO = pPFIJO
        OCo.UcOrdenDeCompra1.MonedaNacional = pMonedaNacional
        OCo.UcOrdenDeCompra1.ProcesoDeOperacion = 2
        OCo.UcOrdenDeCompra1.InicializarControl()
        OCo.ShowDialog()
        OCo.Dispose()
        btnProcesarClick()
    End Sub

    ''' <summary>
    ''' Orders cannot be edited from here; the message sends the user to delete the order and create
    ''' a new one.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        MsgBox("No se permite modificar el contenido de una orden de compra. Si fuese necesario de click en [Borrar] y despues en [Nuevo]", MsgBoxStyle.Exclamation, "MOVIMIENTO NO PERMITIDO")

    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        btnConsultarClick()
    End Sub

    ''' <summary>
    ''' Acts on the row in pRenglon, not on the grid selection. The order id comes from column
    ''' ped_IdPedidoE as text, and the deletion itself happens inside frmOrdenDeCompraMCB opened
    ''' with ProcesoDeOperacion 4. This control only refreshes the page afterwards.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If dgvPedidos.Rows.Count > 0 Then
            Dim IdPedidoE As Integer = 0
            Dim EstadoDelPedido As String = ""
            IdPedidoE = Integer.Parse(CStr(dgvPedidos(ped_IdPedidoE, pRenglon).Value))
            EstadoDelPedido = CStr(dgvPedidos(ped_Estatus, pRenglon).Value)
            ' An id of 0 or less opens nothing.
            If IdPedidoE > 0 Then
                Dim OCe As New frmOrdenDeCompraMCB
                OCe.UcOrdenDeCompraMCB1.SRV = pServidor
                OCe.UcOrdenDeCompraMCB1.BDD = pBaseDeDatos
                OCe.UcOrdenDeCompraMCB1.DGyCP = pDGyCP
                OCe.UcOrdenDeCompraMCB1.Almacen = pAlmacen
                OCe.UcOrdenDeCompraMCB1.IdPedidoE = IdPedidoE
                OCe.UcOrdenDeCompraMCB1.Usuario = pUsuario
                OCe.UcOrdenDeCompraMCB1.PFIJO = pPFIJO
                OCe.UcOrdenDeCompraMCB1.MonedaNacional = pMonedaNacional
                OCe.UcOrdenDeCompraMCB1.ProcesoDeOperacion = 4
                OCe.UcOrdenDeCompraMCB1.InicializarControl()
                OCe.ShowDialog()
                OCe.Dispose()
                ' Reloads the same page number so the grid reflects the deletion; if that page now
                ' returns no rows, page 1 is shown.
                btnProcesarClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Columns 0 and 1 are ped_IdPedidoE and ped_Proveedor, so printing uses the order id and
    ''' supplier of the row in pRenglon.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        If dgvPedidos.Rows.Count > 0 Then
            Dim idPedidoE As Integer = 0
            Dim idProveedor As Integer = 0
            idPedidoE = CInt(dgvPedidos(0, pRenglon).Value)
            idProveedor = CInt(dgvPedidos(1, pRenglon).Value)
            Dim MostrarOrdenDeCompra As New clsMostrarOC.clsMostrarOC()

            MostrarOrdenDeCompra.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, pDGyCP, idPedidoE, idProveedor, pPFIJO)
        End If
    End Sub

    ''' <summary>
    ''' The search runs first and the filters are saved afterwards, so the saved values are the ones
    ''' the displayed page was fetched with.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        btnProcesarClick()
        ' Any exception from SaveSetting is discarded. The search above sits outside this Try, so
        ' its errors are not caught here.
        Try
            ' Values go to the VB per-user settings store under section ODC with keys PRV, NPRV,
            ' SIT, UF, FD and FH.
            SaveSetting("AVI7", "ODC", "PRV", tbProveedor.Text.Trim())
            SaveSetting("AVI7", "ODC", "NPRV", tbNombreProveedor.Text.Trim())
            If cmbEstadoRoF.SelectedIndex = 1 Then
                SaveSetting("AVI7", "ODC", "SIT", "S")
            ElseIf cmbEstadoRoF.SelectedIndex = 2 Then
                SaveSetting("AVI7", "ODC", "SIT", "R")
            Else
                SaveSetting("AVI7", "ODC", "SIT", "")
            End If
            ' CStr writes the dates in the current culture's format, so reading them back with
            ' Date.Parse depends on the same culture.
            SaveSetting("AVI7", "ODC", "UF", CStr(chbPorFecha.CheckState))
            SaveSetting("AVI7", "ODC", "FD", CStr(dtpFechaDesde.Value))
            SaveSetting("AVI7", "ODC", "FH", CStr(dtpFechaHasta.Value))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the status choice, date toggle and dates from section ODC, keys SIT, UF, FD and FH.
    ''' </summary>
    Private Sub ucOrdenesDeCompra_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim R0 As String = ""
        Dim R1 As Integer = 0
        Dim R2
        Dim R3
        R0 = GetSetting("AVI7", "ODC", "SIT", "")
        ' The default "0" covers only a missing key; Integer.Parse throws if UF holds non-integer
        ' text.
        R1 = Integer.Parse(GetSetting("AVI7", "ODC", "UF", "0"))
        ' A missing key yields "", which Date.Parse rejects, so the catch sets the value to
        ' DBNull.
        Try
            R2 = Date.Parse(GetSetting("AVI7", "ODC", "FD", ""))
        Catch ex1 As Exception
            R2 = System.DBNull.Value
        End Try
        Try
            R3 = Date.Parse(GetSetting("AVI7", "ODC", "FH", ""))
        Catch ex As Exception
            R3 = System.DBNull.Value
        End Try
        If R0 = "S" Then
            cmbEstadoRoF.SelectedIndex = 1
        ElseIf R0 = "R" Then
            cmbEstadoRoF.SelectedIndex = 2
        Else
            cmbEstadoRoF.SelectedIndex = 0
        End If
        If TypeOf R2 Is Date Then dtpFechaDesde.Value = CDate(R2)
        If TypeOf R3 Is Date Then dtpFechaHasta.Value = CDate(R3)
        ' UF 0 disables the panel and 1 ticks chbPorFecha and enables it; any other number leaves
        ' the panel as the designer set it.
        If R1 = 0 Then
            pnlFechas.Enabled = False
        ElseIf R1 = 1 Then
            chbPorFecha.Checked = True
            pnlFechas.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Keeps pRenglon and pColumna current when moving between rows, as well as between cells (see
    ''' CellEnter).
    ''' </summary>
    Private Sub dgvPedidos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' Example: with an empty grid this always fetches page 1. With page 3 showing and tbPagina
    ''' reading 3, it refetches page 3, so adding or deleting keeps the user on the same page; if
    ''' page 3 comes back empty, as after a search with new filters that give fewer pages, page 1 is
    ''' fetched.
    ''' </summary>
    Private Sub btnProcesarClick()
        Dim DS As New DataSet
        If dgvPedidos.Rows.Count = 0 Then
            AccionTeclaInicio()
        Else
            AccionPaginaEspecifica()
            If dgvPedidos.Rows.Count = 0 Then AccionTeclaInicio()
        End If
    End Sub
    ''' <summary>
    ''' ProcesoDeOperacion 7 opens the order read-only for viewing, and nothing is reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub btnConsultarClick()
        If dgvPedidos.Rows.Count > 0 Then
            Dim IdPedidoE As Integer = 0
            Dim EstadoDelPedido As String = ""
            IdPedidoE = Integer.Parse(CStr(dgvPedidos(ped_IdPedidoE, pRenglon).Value))
            EstadoDelPedido = CStr(dgvPedidos(ped_Estatus, pRenglon).Value)
            If IdPedidoE > 0 Then
                Dim OCm As New frmOrdenDeCompraMCB
                OCm.UcOrdenDeCompraMCB1.SRV = pServidor
                OCm.UcOrdenDeCompraMCB1.BDD = pBaseDeDatos
                OCm.UcOrdenDeCompraMCB1.DGyCP = pDGyCP
                OCm.UcOrdenDeCompraMCB1.Almacen = pAlmacen
                OCm.UcOrdenDeCompraMCB1.IdPedidoE = IdPedidoE
                OCm.UcOrdenDeCompraMCB1.Usuario = pUsuario
                OCm.UcOrdenDeCompraMCB1.PFIJO = pPFIJO
                OCm.UcOrdenDeCompraMCB1.MonedaNacional = pMonedaNacional
                OCm.UcOrdenDeCompraMCB1.ProcesoDeOperacion = 7
                OCm.UcOrdenDeCompraMCB1.InicializarControl()
                OCm.ShowDialog()
                OCm.Dispose()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Must run after the host has set the properties, because it trims pAlmacenNombre and then
    ''' calls ObtenerMonedaPredeterminada.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        pCargando = True
        pCargando = False
        ObtenerMonedaPredeterminada()
    End Sub
    ''' <summary>
    ''' lTamañoDePagina is the number of rows per page sent to every PaginarPedidos call.
    ''' </summary>
    Dim lPagina As Integer = 1
    Dim lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Grid column indexes, in the order the designer adds the columns. Users may drag columns, but
    ''' that changes only DisplayIndex and not Index, so these stay valid; reordering the columns in
    ''' the designer requires updating them.
    ''' </summary>
    Const ped_IdPedidoE As Integer = 0
    Const ped_Proveedor As Integer = 1
    Const ped_ProveedorNombre As Integer = 2
    Const ped_Almacen As Integer = 3
    Const ped_AlmacenNombre As Integer = 4
    Const ped_FechaPedido As Integer = 5
    Const ped_HoraPedido As Integer = 6
    Const ped_Moneda As Integer = 7
    Const ped_TipoCambio As Integer = 8
    Const ped_Cliente As Integer = 9
    Const ped_ClienteNombre As Integer = 10
    ''' <summary>
    ''' Index 11 is the column named dgvMetodoDePago, whose header reads Cantidad.
    ''' </summary>
    Const ped_Cantidad As Integer = 11
    Const ped_ImportePedido As Integer = 12
    Const ped_ImportePedidoMN As Integer = 13
    Const ped_Estatus As Integer = 14
    Const ped_OperacionCancelada As Integer = 15
    Const ped_ProductoSobrePedido As Integer = 16
    ''' <summary>
    ''' Total column count, used as the upper bound of the row array.
    ''' </summary>
    Const ped_Columnas As Integer = 17
    ''' <summary>
    ''' Replaces the grid contents with the rows of the Pedidos table and colours each row by its
    ''' Estatus.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal dsData As DataSet)
        Dim rowData As DataRow
        'Mandar a pantalla los datos obtenidos

        dgvPedidos.Visible = False
        ' The grid was hidden just above so it doesn't repaint for each added row; it is then
        ' emptied and unbound before filling, so rows are replaced and never appended.
        dgvPedidos.Rows.Clear()
        dgvPedidos.DataSource = Nothing
        For Each rowData In dsData.Tables("Pedidos").Rows
            ' A VB array bound is the upper index, so this has slots 0 to 17. Slot 17 stays empty,
            ' and slots 0 to 16 map to the ped_ columns.
            Dim aryData(ped_Columnas)
            aryData(ped_IdPedidoE) = rowData("IdPedidoE")
            aryData(ped_Proveedor) = rowData("Proveedor")
            aryData(ped_ProveedorNombre) = rowData("ProveedorNombre").ToString.Trim
            aryData(ped_Almacen) = rowData("AlmacenCompra")
            aryData(ped_AlmacenNombre) = rowData("AlmacenNombreCompra").ToString.Trim
            aryData(ped_FechaPedido) = rowData("FechaPedido")
            aryData(ped_HoraPedido) = rowData("HoraPedido")
            aryData(ped_Moneda) = rowData("Moneda")
            aryData(ped_TipoCambio) = rowData("TipoCambio")
            aryData(ped_Cliente) = rowData("Cliente")
            aryData(ped_ClienteNombre) = rowData("ClienteNombre").ToString.Trim
            aryData(ped_Cantidad) = rowData("Cantidad")
            ' Shows between 2 and 6 decimals with group separators from the current culture. For
            ' example, 1234.5 becomes 1,234.50 and 0.1234567 becomes 0.123457.
            aryData(ped_ImportePedido) = Format(rowData("ImportePedido"), "###,###,###,##0.00####")
            aryData(ped_ImportePedidoMN) = Format(rowData("ImportePedidoMN"), "###,###,###,##0.00####")
            aryData(ped_Estatus) = rowData("Estatus")
            aryData(ped_OperacionCancelada) = rowData("Operacion cancelada")
            aryData(ped_ProductoSobrePedido) = rowData("ProductoSobrePedido")

            dgvPedidos.Rows.Add(aryData)
            ' Rows.Count - 1 is always the row just added, because the designer sets
            ' AllowUserToAddRows to False and so no blank new-row sits at the end. S rows turn
            ' gold and R rows chartreuse; other values keep the default or alternating colour.
            If rowData("Estatus") = "S" Then
                dgvPedidos.Rows(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
            ElseIf rowData("Estatus") = "R" Then
                dgvPedidos.Rows(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Chartreuse
            End If
        Next

        dgvPedidos.Visible = True
        dgvPedidos.AutoResizeColumns()
    End Sub
    ''' <summary>
    ''' Refetches the page number typed in tbPagina with the current filters; btnProcesarClick calls
    ''' this whenever the grid already has rows.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the blocking query starts.
        Application.DoEvents()
        'Obtener la Pagina seleccionada  
        Dim lPaginaSel As Integer = 0
        Dim lPaginasTotales As Integer = 0
        ' Non-numeric or empty text leaves page 0. tbPagina's MaxLength of 7 keeps typed numbers
        ' within Integer range.
        If IsNumeric(tbPagina.Text) Then
            lPaginaSel = CInt(tbPagina.Text.Trim)
        End If

        Dim ds As New DataSet
        Dim Proveedor As Integer = 0
        Dim Estatus As String = ""
        Dim Fecha_Desde
        Dim Fecha_Hasta

        ' Empty or non-numeric supplier text sends 0.
        If IsNumeric(tbProveedor.Text) Then
            Proveedor = CInt(tbProveedor.Text)
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    Estatus = ""
                Case "Solicitado"
                    Estatus = "S"
                Case "Recibido"
                    Estatus = "R"

            End Select
        End If

        ' With the toggle off, both dates go as DBNull, whatever the pickers show.
        If chbPorFecha.Checked Then
            Fecha_Desde = dtpFechaDesde.Value
            Fecha_Hasta = dtpFechaHasta.Value
        Else
            Fecha_Desde = DBNull.Value
            Fecha_Hasta = DBNull.Value
        End If
        ' lPaginasTotales starts at 0, and whatever value it holds after this call is what
        ' tbPaginas shows.
        ds = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen,
                                                                  Proveedor,
                                                                  Estatus,
                                                                  Fecha_Desde,
                                                                  Fecha_Hasta,
                                                                  lPaginaSel,
                                                                  lTamañoDePagina,
                                           lPaginasTotales)

        ' If the table is missing, the grid keeps the rows it already had; if it is empty, the grid
        ' is emptied. The page boxes below are still overwritten.
        If ds.Tables.Contains("Pedidos") Then
            If ds.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(ds)
            Else
                dgvPedidos.Rows.Clear()
            End If
        End If

        tbPagina.Text = CStr(lPaginaSel)
        tbPaginas.Text = CStr(lPaginasTotales)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Same query as AccionPaginaEspecifica but always requests page 1, regardless of tbPagina.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'Obtener la Pagina seleccionada  
        Dim lPaginaSel As Integer = 1
        Dim lPaginasTotales As Integer = 0

        Dim ds As New DataSet
        Dim Proveedor As Integer = 0
        Dim Estatus As String = ""
        Dim Fecha_Desde
        Dim Fecha_Hasta

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = CInt(tbProveedor.Text)
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    Estatus = ""
                Case "Solicitado"
                    Estatus = "S"
                Case "Recibido"
                    Estatus = "R"

            End Select
        End If

        If chbPorFecha.Checked Then
            Fecha_Desde = dtpFechaDesde.Value
            Fecha_Hasta = dtpFechaHasta.Value
        Else
            Fecha_Desde = DBNull.Value
            Fecha_Hasta = DBNull.Value
        End If
        ds = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen,
                                                                  Proveedor,
                                                                  Estatus,
                                                                  Fecha_Desde,
                                                                  Fecha_Hasta,
                                                                  lPaginaSel,
                                                                  lTamañoDePagina,
                                           lPaginasTotales)

        If ds.Tables.Contains("Pedidos") Then
            If ds.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(ds)
            End If
        End If

        tbPagina.Text = CStr(lPaginaSel)
        tbPaginas.Text = CStr(lPaginasTotales)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the page number shown in tbPaginas, the total from the last fetch. Example: "of 7"
    ''' requests page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'Obtener la Pagina seleccionada  
        Dim lPaginaSel As Integer = 0
        Dim lPaginasTotales As Integer = 0

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginaSel)
        Else
            'no hacer nada...solo mostrar la pagina actual en el data grid
        End If

        ' CInt on empty text throws, so this relies on tbPaginas having been filled by an earlier
        ' fetch; tbPaginas is read-only and disabled, so only the fetch methods write it.
        If lPaginaSel > CInt(tbPaginas.Text.Trim) Then
            lPaginaSel = CInt(tbPaginas.Text.Trim)
        End If


        Dim ds As New DataSet
        Dim Proveedor As Integer = 0
        Dim Estatus As String = ""
        Dim Fecha_Desde
        Dim Fecha_Hasta

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = CInt(tbProveedor.Text)
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    Estatus = ""
                Case "Solicitado"
                    Estatus = "S"
                Case "Recibido"
                    Estatus = "R"
            End Select
        End If

        If chbPorFecha.Checked Then
            Fecha_Desde = dtpFechaDesde.Value
            Fecha_Hasta = dtpFechaHasta.Value
        Else
            Fecha_Desde = DBNull.Value
            Fecha_Hasta = DBNull.Value
        End If
        ds = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen,
                                                                  Proveedor,
                                                                  Estatus,
                                                                  Fecha_Desde,
                                                                  Fecha_Hasta,
                                                                  lPaginaSel,
                                                                  lTamañoDePagina,
                                           lPaginasTotales)

        If ds.Tables.Contains("Pedidos") Then
            If ds.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(ds)
            End If
        End If

        tbPagina.Text = CStr(lPaginaSel)
        tbPaginas.Text = CStr(lPaginasTotales)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps back one page and never goes below 1. Example: page 5 requests 4, and page 1 gives 0,
    ''' which is raised back to 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'Obtener la Pagina seleccionada  
        Dim lPaginaSel As Integer = 0
        Dim lPaginasTotales As Integer = 0
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPaginaSel)
        Else
            'no hacer nada...solo mostrar la pagina actual en el data grid
        End If
        lPaginaSel -= 1
        If lPaginaSel < 1 Then
            lPaginaSel = 1
        End If

        Dim ds As New DataSet
        Dim Proveedor As Integer = 0
        Dim Estatus As String = ""
        Dim Fecha_Desde
        Dim Fecha_Hasta

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = CInt(tbProveedor.Text)
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    Estatus = ""
                Case "Solicitado"
                    Estatus = "S"
                Case "Recibido"
                    Estatus = "R"

            End Select
        End If

        If chbPorFecha.Checked Then
            Fecha_Desde = dtpFechaDesde.Value
            Fecha_Hasta = dtpFechaHasta.Value
        Else
            Fecha_Desde = DBNull.Value
            Fecha_Hasta = DBNull.Value
        End If
        ds = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen,
                                                                  Proveedor,
                                                                  Estatus,
                                                                  Fecha_Desde,
                                                                  Fecha_Hasta,
                                                                  lPaginaSel,
                                                                  lTamañoDePagina,
                                           lPaginasTotales)

        If ds.Tables.Contains("Pedidos") Then
            If ds.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(ds)
            End If
        End If

        tbPagina.Text = CStr(lPaginaSel)
        tbPaginas.Text = CStr(lPaginasTotales)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps forward one page, capped at the total in tbPaginas.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'Obtener la Pagina seleccionada  
        Dim lPaginaSel As Integer = 0
        Dim lPaginasTotales As Integer = 0
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPaginaSel)
        Else
            'no hacer nada...solo mostrar la pagina actual en el data grid
        End If
        lPaginaSel += 1
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginasTotales)
        End If
        ' Example: on page 3 of 3, 4 is capped to 3. If tbPaginas is empty the total stays 0, so
        ' the page requested becomes 0.
        If lPaginaSel > lPaginasTotales Then
            lPaginaSel = lPaginasTotales
        End If

        Dim ds As New DataSet
        Dim Proveedor As Integer = 0
        Dim Estatus As String = ""
        Dim Fecha_Desde
        Dim Fecha_Hasta

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = CInt(tbProveedor.Text)
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    Estatus = ""
                Case "Solicitado"
                    Estatus = "S"
                Case "Recibido"
                    Estatus = "R"

            End Select

        End If

        If chbPorFecha.Checked Then
            Fecha_Desde = dtpFechaDesde.Value
            Fecha_Hasta = dtpFechaHasta.Value
        Else
            Fecha_Desde = DBNull.Value
            Fecha_Hasta = DBNull.Value
        End If
        ds = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen,
                                                                  Proveedor,
                                                                  Estatus,
                                                                  Fecha_Desde,
                                                                  Fecha_Hasta,
                                                                  lPaginaSel,
                                                                  lTamañoDePagina,
                                           lPaginasTotales)


        If ds.Tables.Contains("Pedidos") Then
            If ds.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(ds)
            End If
        End If

        tbPagina.Text = CStr(lPaginaSel)
        tbPaginas.Text = CStr(lPaginasTotales)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub
End Class
