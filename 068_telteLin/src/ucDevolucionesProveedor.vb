Public Class ucDevolucionesProveedor
#Region "Variables"
    ''' <summary>
    ''' Starts True and is switched to False at the end of InicializarControl; nothing else in this
    ''' class reads it.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    ''' <summary>
    ''' Passed unchanged to every child screen opened from here (detail, warehouse, supplier, new
    ''' return).
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Warehouse key; every query gets the condition AlmacenCompra = pAlmacen, so the list never
    ''' shows returns of other warehouses.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pUsuario As String = Nothing
    Private pColumna As Integer = 0
    ''' <summary>
    ''' Grid row last clicked, set only by dgvDevoluciones_CellClick. It stays 0 until a click, so
    ''' Consultar and Borrar act on the first row when the user has clicked nothing.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private lPagina As Int32 = 1
    ''' <summary>
    ''' Rows per page, sent with every ProcesarCatalogo call.
    ''' </summary>
    Private lTamañoDePagina As Int32 = 50
    ''' <summary>
    ''' Column indices into dgvDevoluciones. They must match the order of the designer's
    ''' Columns.AddRange and of the Campos select list built in ArmaCamposParaConsulta.
    ''' AllowUserToOrderColumns changes only DisplayIndex, so these indices still address the same
    ''' columns after the user drags them.
    ''' </summary>
    Private Const dgv_IdDevolucionE As Integer = 0
    Private Const dgv_Fecha As Integer = 1
    Private Const dgv_IdCompraEO As Integer = 2
    Private Const dgv_Almacen As Integer = 3
    Private Const dgv_AlmacenCompra As Integer = 4
    Private Const dgv_Proveedor As Integer = 5
    Private Const dgv_ProveedorNombre As Integer = 6
    Private Const dgv_Motivo As Integer = 7
    Private Const dgv_Cantidad As Integer = 8
    Private Const dgv_CostoTotalMN As Integer = 9
    Private Const dgv_ImpDctoMN As Integer = 10
    Private Const dgv_TotPrecioFinalMN As Integer = 11
    Private Const dgv_TotFinalMN As Integer = 12
    Private Const dgv_Usuario As Integer = 13
    Private Const dgv_FechaActualizacion As Integer = 14
    ''' <summary>
    ''' Number of grid columns passed to ProcesarCatalogo with the grid.
    ''' </summary>
    Private Const dgv_Columnas As Integer = 15

    Dim oAccBDD As New clsAVI7N.clsAccesarBdD
#End Region 'Variables 
#Region "Propiedades"
    ''' <summary>
    ''' The write-only properties below only store values. The host must set them before
    ''' InicializarControl and before any search, because every query and child form reads the
    ''' stored fields.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As System.Data.DataSet
        Set(value As System.Data.DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' InicializarControl calls Trim on this value, so it must be assigned before that call.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre() As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' The date pickers are enabled only while the date filter is on. ArmaCamposParaConsulta reads
    ''' their values only when this box is checked.
    ''' </summary>
    Private Sub chbUsarFechas_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbUsarFechas.CheckedChanged
        If chbUsarFechas.Checked = True Then
            dtpFechaDesde.Enabled = True
            dtpFechaHasta.Enabled = True
        Else
            dtpFechaDesde.Enabled = False
            dtpFechaHasta.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When folios are turned off, both boxes go back to "0". ArmaCamposParaConsulta adds the folio
    ''' range only when Desde is greater than 0.
    ''' </summary>
    Private Sub chbUsarFolios_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbUsarFolios.CheckedChanged
        If chbUsarFolios.Checked = True Then
            tbFolioDesde.Enabled = True
            tbFolioHasta.Enabled = True
        Else
            tbFolioDesde.Enabled = False
            tbFolioHasta.Enabled = False
            tbFolioDesde.Text = 0
            tbFolioHasta.Text = 0
        End If
    End Sub

    Private Sub dgvDevoluciones_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDevoluciones.CellClick
        ' Negative indices come from header clicks and are ignored. The branches match on column
        ' Name rather than position, and each one exits after acting.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            pRenglon = e.RowIndex
            If dgvDevoluciones.Columns(e.ColumnIndex).Name = "dgvIdCompraEO" Then
                Dim lIdCompraEO As Integer = 0
                ' An empty or non-numeric purchase cell sends 0 to ConsultarCompraOriginal.
                If IsNumeric(dgvDevoluciones.Item(dgv_IdCompraEO, pRenglon).Value) Then
                    lIdCompraEO = dgvDevoluciones.Item(dgv_IdCompraEO, pRenglon).Value
                End If
                ConsultarCompraOriginal(pBDD, pSRV, pAlmacen, pAlmacenNombre, pDGyCP, lIdCompraEO, pUsuario)
                Exit Sub
            End If
            If dgvDevoluciones.Columns(e.ColumnIndex).Name = "dgvIdDevolucionE" Then
                ' Clicking the return folio opens the same read-only detail as the Consultar
                ' button, using the pRenglon just stored.
                btnConsultarClick()
                Exit Sub
            End If
            If dgvDevoluciones.Columns(e.ColumnIndex).Name = "dgvAlmacen" Then
                Dim lAlmacen As Integer = 0
                lAlmacen = dgvDevoluciones.Item(dgv_Almacen, pRenglon).Value
                ' Opens the warehouse catalogue modeless, owned by this control. It uses the same
                ' operation code 7 that btnConsultarClick passes, and the Tag is carried over.
                Dim oFrmBuscaAlmacen As New norraNix.frmAlmacen
                oFrmBuscaAlmacen.Text = "ALMACENES"
                oFrmBuscaAlmacen.UcAlmacen1.Almacen = lAlmacen
                oFrmBuscaAlmacen.UcAlmacen1.Servidor = pSRV
                oFrmBuscaAlmacen.UcAlmacen1.BaseDeDatos = pBDD
                oFrmBuscaAlmacen.UcAlmacen1.DGyCP = pDGyCP
                oFrmBuscaAlmacen.UcAlmacen1.NombreDeUsuario = pUsuario
                oFrmBuscaAlmacen.UcAlmacen1.ProcesoDeOperacion = 7
                oFrmBuscaAlmacen.UcAlmacen1.InicializarControl()
                oFrmBuscaAlmacen.StartPosition = FormStartPosition.CenterParent
                oFrmBuscaAlmacen.WindowState = FormWindowState.Normal
                oFrmBuscaAlmacen.Tag = Me.Tag
                oFrmBuscaAlmacen.Show(Me)
                Exit Sub
            End If
            If dgvDevoluciones.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                Dim lProveedor As Integer = 0
                lProveedor = dgvDevoluciones.Item(dgv_Proveedor, pRenglon).Value

                ' The supplier catalogue gets the same connection data and operation code. Here
                ' Proveedor is assigned after InicializarControl, while the warehouse form gets
                ' Almacen before it; each order is kept as written.
                Dim oFrmProveedores As New frmProveedores
                oFrmProveedores.Text = "PROVEEDORES"
                oFrmProveedores.UcProveedores1.Servidor = pSRV
                oFrmProveedores.UcProveedores1.BaseDeDatos = pBDD
                oFrmProveedores.UcProveedores1.DGyCP = pDGyCP
                oFrmProveedores.UcProveedores1.NombreDeUsuario = pUsuario
                oFrmProveedores.UcProveedores1.ProcesoDeOperacion = 7
                oFrmProveedores.UcProveedores1.InicializarControl()
                oFrmProveedores.UcProveedores1.Proveedor = lProveedor
                oFrmProveedores.StartPosition = FormStartPosition.CenterScreen
                oFrmProveedores.WindowState = FormWindowState.Normal
                oFrmProveedores.Tag = Me.Tag
                oFrmProveedores.Show(Me)
            End If
        End If
    End Sub

    Private Sub btnAgregar_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregar.Click
        btnAgregarClick()
    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        ' A new search always restarts at page 1.
        AccionTeclaInicio()
    End Sub

    Private Sub btnBuscarProveedor_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscarProveedor.Click
        ' The text boxes change only when the lookup returns a non-blank key. Cancelling, or the
        ' "" that BuscarProveedor sets on an error, leaves the previous supplier in place.
        Dim Llave As Object = Nothing
        Dim Descripcion As Object = Nothing
        BuscarProveedor(Llave, Descripcion)
        If Not IsNothing(Llave) AndAlso Llave.ToString.Trim.Length > 0 Then
            tbProveedor.Text = Llave.ToString.Trim
            If Not IsNothing(Descripcion) Then tbNombreProveedor.Text = Descripcion.ToString.Trim
        End If
    End Sub

    Private Sub btnConsultar_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultar.Click
        btnConsultarClick()
    End Sub

    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        btnEliminarClick()
    End Sub

    Private Sub btnInicio_Click(sender As System.Object, e As System.EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub

    Private Sub btnAtras_Click(sender As System.Object, e As System.EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(sender As System.Object, e As System.EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub

    Private Sub btnFinal_Click(sender As System.Object, e As System.EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub

    ''' <summary>
    ''' Runs after every page load. For 1234.5 with comma grouping, Cantidad shows "1,234.500" and
    ''' each money column shows "1,234.50".
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericos()
        dgvDevoluciones.Columns(dgv_Cantidad).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDevoluciones.Columns(dgv_CostoTotalMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDevoluciones.Columns(dgv_ImpDctoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDevoluciones.Columns(dgv_TotPrecioFinalMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDevoluciones.Columns(dgv_TotFinalMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvDevoluciones.Columns(dgv_Cantidad).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvDevoluciones.Columns(dgv_CostoTotalMN).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvDevoluciones.Columns(dgv_ImpDctoMN).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvDevoluciones.Columns(dgv_TotPrecioFinalMN).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvDevoluciones.Columns(dgv_TotFinalMN).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub

    ''' <summary>
    ''' Builds the three text pieces of the query against vw_GARLERA014DEVE. Callers pass Object
    ''' variables, and VB copies the strings back through ByRef.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Dim lProveedor As Integer = 0
        Dim lFechaDesde As Date = Nothing
        Dim lFechaHasta As Date = Nothing
        Dim lFolioDesde As Integer = 0
        Dim lFolioHasta As Integer = 0
        ' The order of this select list must follow the dgv_ constants. The trimmed text fields
        ' are aliased to names with spaces.
        Campos = "[IdDevolucionE],[Fecha],[IdCompraEO],[AlmacenCompra],LTRIM(RTRIM([AlmacenNombreCompra])) as [Almacen Compra] ,[Proveedor],LTRIM(RTRIM([ProveedorNombre])) as [Proveedor Nombre],LTRIM(RTRIM([Motivo])) as Motivo,[Cantidad],[TotalCostoMN],[TotalImporteDescuentoMN],[TotalPrecioFinalMN],[TotalFinalMN],[Usuario],[FechaDeActualizacion]"
        ' A blank or non-numeric supplier leaves lProveedor at 0, and then no supplier filter is
        ' added.
        If IsNumeric(tbProveedor.Text) Then lProveedor = tbProveedor.Text
        If chbUsarFechas.Checked = True Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        End If
        If chbUsarFolios.Checked = True Then
            If IsNumeric(tbFolioDesde.Text) Then lFolioDesde = tbFolioDesde.Text
            If IsNumeric(tbFolioHasta.Text) Then lFolioHasta = tbFolioHasta.Text
        End If
        ' Worked example: warehouse 3, supplier 12, dates off, folios 100 to 150 give
        ' "AlmacenCompra = 3 And Proveedor = 12 And  IdDevolucionE >= 100 and IdDevolucionE <=
        ' 150".
        Condiciones = "AlmacenCompra = " & pAlmacen
        If lProveedor > 0 Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones & "Proveedor = " & lProveedor
        End If
        ' When the date box is unchecked, lFechaDesde stays at Date.MinValue (the value of
        ' Nothing), so this branch is skipped. Only the date part is compared, formatted
        ' yyyy-MM-dd on both bounds.
        If IsDate(lFechaDesde) = True AndAlso lFechaDesde <> Date.MinValue Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones & "Fecha >= '" & Format(lFechaDesde, "yyyy-MM-dd") & "' and Fecha <= '" & Format(lFechaHasta, "yyyy-MM-dd") & "'"
        End If
        If lFolioDesde > 0 Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones & " IdDevolucionE >= " & lFolioDesde & " and IdDevolucionE <= " & lFolioHasta
        End If
        ' Newest returns first.
        OrdenadoPor = "[Fecha] desc"

    End Sub

    ''' <summary>
    ''' Opens the capture form modeless and maximized. The supplier is pre-filled only when
    ''' tbProveedor holds a number. Clearing the local reference does not close the form.
    ''' </summary>
    Private Sub btnAgregarClick()
        Dim oFrmAgregarDevPrv As New frmAgregarDevolucionTP

        oFrmAgregarDevPrv.UcAgregarDevolucionTP1.Servidor = pSRV
        oFrmAgregarDevPrv.UcAgregarDevolucionTP1.BaseDeDatos = pBDD
        oFrmAgregarDevPrv.UcAgregarDevolucionTP1.DGyCP = pDGyCP
        oFrmAgregarDevPrv.UcAgregarDevolucionTP1.Almacen = pAlmacen
        oFrmAgregarDevPrv.UcAgregarDevolucionTP1.AlmacenNombre = pAlmacenNombre
        If IsNumeric(tbProveedor.Text) Then
            oFrmAgregarDevPrv.UcAgregarDevolucionTP1.Proveedor = CInt(tbProveedor.Text)
            oFrmAgregarDevPrv.UcAgregarDevolucionTP1.ProveedorNombre = tbNombreProveedor.Text
        End If
        oFrmAgregarDevPrv.UcAgregarDevolucionTP1.Usuario = pUsuario
        oFrmAgregarDevPrv.UcAgregarDevolucionTP1.InicializarControl()
        oFrmAgregarDevPrv.WindowState = FormWindowState.Maximized
        oFrmAgregarDevPrv.Show()
        oFrmAgregarDevPrv = Nothing
    End Sub

    ''' <summary>
    ''' Runs a modal key/description lookup over AVI010PRV, keyed by Proveedor with Nombre as
    ''' the description. The results are read after ShowDialog returns and before Dispose.
    ''' </summary>
    Private Sub BuscarProveedor(ByRef Llave As Object, ByRef Descripcion As Object)
        Dim oFrmBuscarProveedor As New clsBuscar.frmBuscar
        With oFrmBuscarProveedor
            .UcBuscar1.BaseDeDatos = pBDD
            .UcBuscar1.Servidor = pSRV
            .UcBuscar1.TablaOVista = "AVI010PRV"
            .UcBuscar1.CampoLlave = "Proveedor"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            Try
                ' An empty Registro means nothing was chosen, and both ByRef values stay Nothing.
                If Len(.UcBuscar1.Registro) > 0 Then
                    Llave = .UcBuscar1.Registro
                    Descripcion = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                Llave = ""
                Descripcion = ""
            End Try
        End With
        oFrmBuscarProveedor.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the detail of the return in row pRenglon, operation code 7. The Rows.Count check
    ''' covers a stored row beyond a grid that has since been reloaded with fewer rows. A folio of 0
    ''' or less opens nothing.
    ''' </summary>
    Private Sub btnConsultarClick()
        Dim lIdDevolucionE As Integer = 0
        If pRenglon < dgvDevoluciones.Rows.Count Then lIdDevolucionE = dgvDevoluciones.Item(dgv_IdDevolucionE, pRenglon).Value
        If lIdDevolucionE > 0 Then
            Dim oFrmCompras As New frmDevolucionDetalle
            oFrmCompras.UcDevolucionDetalle1.Servidor = pSRV
            oFrmCompras.UcDevolucionDetalle1.BaseDeDatos = pBDD
            oFrmCompras.UcDevolucionDetalle1.DGyCP = pDGyCP
            oFrmCompras.UcDevolucionDetalle1.Almacen = pAlmacen
            oFrmCompras.UcDevolucionDetalle1.AlmacenNombre = pAlmacenNombre
            If IsNumeric(tbProveedor.Text) Then
                oFrmCompras.UcDevolucionDetalle1.Proveedor = tbProveedor.Text
                oFrmCompras.UcDevolucionDetalle1.ProveedorNombre = tbNombreProveedor.Text
            End If
            ' Only the return folio identifies the record; IdCompraE is always sent as 0 from this
            ' screen.
            oFrmCompras.UcDevolucionDetalle1.IdCompraE = 0
            oFrmCompras.UcDevolucionDetalle1.IdDevolucionE = lIdDevolucionE
            oFrmCompras.UcDevolucionDetalle1.ProcesoDeOperacion = 7
            oFrmCompras.UcDevolucionDetalle1.TipoDeProceso = ""
            oFrmCompras.UcDevolucionDetalle1.Usuario = pUsuario
            oFrmCompras.UcDevolucionDetalle1.InicializarControl()
            oFrmCompras.WindowState = FormWindowState.Maximized
            oFrmCompras.Show()
            oFrmCompras = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same setup as btnConsultarClick except for operation 4. The detail form carries out the
    ''' deletion, and this list is not reloaded here; a later search shows the change.
    ''' </summary>
    Private Sub btnEliminarClick()
        Dim lIdDevolucionE As Integer = 0
        If pRenglon < dgvDevoluciones.Rows.Count Then lIdDevolucionE = dgvDevoluciones.Item(dgv_IdDevolucionE, pRenglon).Value
        If lIdDevolucionE > 0 Then
            Dim oFrmCompras As New frmDevolucionDetalle
            oFrmCompras.UcDevolucionDetalle1.Servidor = pSRV
            oFrmCompras.UcDevolucionDetalle1.BaseDeDatos = pBDD
            oFrmCompras.UcDevolucionDetalle1.DGyCP = pDGyCP
            oFrmCompras.UcDevolucionDetalle1.Almacen = pAlmacen
            oFrmCompras.UcDevolucionDetalle1.AlmacenNombre = pAlmacenNombre
            If IsNumeric(tbProveedor.Text) Then
                oFrmCompras.UcDevolucionDetalle1.Proveedor = tbProveedor.Text
                oFrmCompras.UcDevolucionDetalle1.ProveedorNombre = tbNombreProveedor.Text
            End If
            oFrmCompras.UcDevolucionDetalle1.IdCompraE = 0
            oFrmCompras.UcDevolucionDetalle1.IdDevolucionE = lIdDevolucionE
            oFrmCompras.UcDevolucionDetalle1.ProcesoDeOperacion = 4 'Eliminar
            oFrmCompras.UcDevolucionDetalle1.TipoDeProceso = ""
            oFrmCompras.UcDevolucionDetalle1.Usuario = pUsuario
            oFrmCompras.UcDevolucionDetalle1.InicializarControl()
            oFrmCompras.WindowState = FormWindowState.Maximized
            oFrmCompras.Show()
            oFrmCompras = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Sets the default date range from January 1 of the current year to now, built as text from
    ''' Year plus "/01/01" and converted implicitly to Date, then shows the warehouse name. It does
    ''' not run a search.
    ''' </summary>
    Public Sub InicializarControl()
        Dim lFechaHora As Date = Now
        Dim lFechaDesde As String = ""
        lFechaDesde = Year(lFechaHora).ToString.Trim & "/01/01"
        dtpFechaDesde.Value = lFechaDesde
        dtpFechaHasta.Value = Now
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        pCargando = True
        pCargando = False
    End Sub

    ''' <summary>
    ''' Loads whatever page number is typed in tbPagina. Non-numeric text passes 0. The four
    ''' navigation routines below repeat the same steps and differ only in how they choose the page.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        ' DoEvents lets the wait cursor paint before the blocking query; the second DoEvents does
        ' the same for the default cursor.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing
        If IsNumeric(tbPagina.Text) Then lPagina = tbPagina.Text.Trim
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_GARLERA014DEVE", Campos, Condiciones, OrdenadoPor, dgvDevoluciones, dgv_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        ' Whatever values lPagina and lPaginas hold after ProcesarCatalogo are written back, so
        ' both boxes show what the call left in them.
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always asks for page 1 with the current filters. The page count shown afterwards is the
    ''' value left in lPaginas after the call.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_GARLERA014DEVE", Campos, Condiciones, OrdenadoPor, dgvDevoluciones, dgv_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Asks for the page number currently shown as the total in tbPaginas, which means a previous
    ''' search must have filled that box.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing
        ' Worked example: tbPaginas "7" gives lPagina 7, and the next check leaves it at 7 because
        ' it compares the value with itself.
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPagina)
        If IsNumeric(tbPaginas.Text) AndAlso lPagina > Integer.Parse(tbPaginas.Text.Trim) Then lPagina = Integer.Parse(tbPaginas.Text.Trim)
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_GARLERA014DEVE", Campos, Condiciones, OrdenadoPor, dgvDevoluciones, dgv_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Worked example: on page 1, lPagina becomes 0 and is clamped back to 1, so the first page is
    ''' simply reloaded.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing
        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPagina)
        lPagina -= 1
        If lPagina < 1 Then lPagina = 1
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_GARLERA014DEVE", Campos, Condiciones, OrdenadoPor, dgvDevoluciones, dgv_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Worked example: page 3 of 5 requests page 4. On page 5 of 5, 6 is clamped to 5. Both values
    ''' come from the text boxes, so a fresh search must have filled them first.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing
        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPagina)
        lPagina += 1
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPaginas)
        If lPagina > lPaginas Then lPagina = lPaginas
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_GARLERA014DEVE", Campos, Condiciones, OrdenadoPor, dgvDevoluciones, dgv_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub

#End Region 'Funciones y Procedimientos Generales 

End Class
