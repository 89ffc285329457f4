Imports clsGARLERA7N
Imports BaseParaClases.mdlDefinicionesGlobales
Imports BaseParaClases.BaseDeDatosParaGARLERA7NV2.mdlProcesosGenerales

''' <summary>
''' Lists the purchases of one warehouse and hands the chosen one to a return-detail form. The host
''' sets the write-only properties and then calls InicializarControl. Every search or page move
''' rebuilds the filter from the current screen values and reloads the grid. The two return buttons
''' open the detail form for the row last entered in the grid, in partial or total mode.
''' </summary>
Public Class ucAgregarDevolucionTP
    ''' <summary>
    ''' True while InicializarControl fills the screen and False once it has finished.
    ''' </summary>
    Private pCargando As Boolean = True

    ' Para la conexión
    Private pSRV As String = Nothing
    ''' <summary>
    ''' Server and database names, passed to every grid query and to the supplier lookup, name
    ''' lookup and detail form.
    ''' </summary>
    Private pBDD As String = Nothing

    ''' <summary>
    ''' Not read by this control's own logic; it is only handed on to the detail form.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing

    ''' <summary>
    ''' Warehouse number. It always goes into the filter, so every search is limited to this
    ''' warehouse.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    ''' <summary>
    ''' Supplier and name supplied by the host. The number only pre-fills the supplier box; the name
    ''' is also passed unchanged to the detail form.
    ''' </summary>
    Private pProveedor As Integer = 0
    Private pProveedorNombre As String = Nothing
    Private pUsuario As String = Nothing

    ''' <summary>
    ''' Row and column of the grid row last entered. They stay -1 until a row is entered, and the
    ''' return buttons do nothing while the row is -1.
    ''' </summary>
    Private pColumna As Integer = -1
    Private pRenglon As Integer = -1

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Number of rows per page, passed to every grid query.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Filled through the supplier-name lookup when Enter is pressed in the supplier box.
    ''' </summary>
    Private RFC As String = Nothing
    Private RegimenFiscal As String = Nothing
    Private PersonaFoM As String = Nothing


    ''' <summary>
    ''' Grid column positions. They follow the order of the columns added in the designer and the
    ''' order of the select list in ArmaCamposParaConsulta, so values map by position, not by name:
    ''' for example column 34 shows TotalPrecioFinalMN. Adding or moving a column means changing all
    ''' three places together.
    ''' </summary>
    Private Const rc_IdCompraE As Integer = 0
    Private Const rc_Proveedor As Integer = 1
    Private Const rc_ProveedorNombre As Integer = 2
    Private Const rc_Fecha As Integer = 3
    Private Const rc_Almacen As Integer = 4
    Private Const rc_AlmacenNombre As Integer = 5
    Private Const rc_TDDocumento As Integer = 6
    Private Const rc_TDDocumentoDescripcion As Integer = 7
    Private Const rc_SFactura As Integer = 8
    Private Const rc_NFactura As Integer = 9
    Private Const rc_Remision As Integer = 10
    Private Const rc_OrdenDeCompra As Integer = 11
    Private Const rc_FechaPedido As Integer = 12
    Private Const rc_FechaSurtido As Integer = 13
    Private Const rc_TotalPedido As Integer = 14
    Private Const rc_TotalSurtido As Integer = 15
    Private Const rc_Anticipo As Integer = 16
    Private Const rc_ACredito As Integer = 17
    Private Const rc_TotalPagado As Integer = 18
    Private Const rc_PorcDescuento As Integer = 19
    Private Const rc_Descuento As Integer = 20
    Private Const rc_Moneda As Integer = 21
    Private Const rc_TipoCambio As Integer = 22
    Private Const rc_Plazo As Integer = 23
    Private Const rc_PDTiempoDescripcion = 24 'PeriodoDeTiempoDescripcion
    Private Const rc_PiezasTSuridas As Integer = 25
    Private Const rc_PiezasTDProveedor As Integer = 26
    Private Const rc_PiezasTVendidas As Integer = 27
    Private Const rc_PiezasTDCliente As Integer = 28
    Private Const rc_PiezasTAInventario As Integer = 29
    Private Const rc_PiezasTRInventario As Integer = 30
    Private Const rc_PiezasTMerma As Integer = 31
    Private Const rc_PiezasTExistencia As Integer = 32
    Private Const rc_PiezasTApartado As Integer = 33
    Private Const rc_ValorTCostoMN As Integer = 34
    Private Const rc_ValorTCostoME As Integer = 35
    Private Const rc_Situacion As Integer = 36
    Private Const rc_UsuarioIngreso As Integer = 37
    Private Const rc_FechaIngreso As Integer = 38
    Private Const rc_APartirDe As Integer = 39
    Private Const rc_EquivalenciaEnDias As Integer = 40
    Private Const rc_IdCompraEO As Integer = 41
    Private Const rc_IdCompraDO As Integer = 42
    ''' <summary>
    ''' Total column count, 0 through 42, handed to the query routine with each load.
    ''' </summary>
    Private Const rc_Columnas As Integer = 43

    Private oAccBDD As New clsAVI7N.clsAccesarBdD()

    ''' <summary>
    ''' Properties are write-only, so the host must assign them before calling InicializarControl or
    ''' opening a detail form.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property

    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal Value As Integer)
            pProveedor = Value
        End Set
    End Property

    Public WriteOnly Property ProveedorNombre() As String
        Set(ByVal Value As String)
            pProveedorNombre = Value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' The date pickers are enabled only while the box is checked. ArmaCamposParaConsulta applies
    ''' the date range only when the box is checked.
    ''' </summary>
    Private Sub chbUsarFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUsarFechas.CheckedChanged
        If chbUsarFechas.Checked Then
            dtpFechaDesde.Enabled = True
            dtpFechaHasta.Enabled = True
        Else
            dtpFechaDesde.Enabled = False
            dtpFechaHasta.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unchecking disables the folio boxes and puts 0 back in them, so the next time folios are
    ''' enabled they start from 0 and not from old values.
    ''' </summary>
    Private Sub chbUsarFolios_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUsarFolios.CheckedChanged
        If chbUsarFolios.Checked Then
            tbFolioDesde.Enabled = True
            tbFolioHasta.Enabled = True
        Else
            tbFolioDesde.Enabled = False
            tbFolioHasta.Enabled = False
            tbFolioDesde.Text = 0
            tbFolioHasta.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' A new search always starts from page 1, the same as the first-page button.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        AccionTeclaInicio()
    End Sub

    ''' <summary>
    ''' The lookup may return Nothing, or empty strings on failure. The boxes change only when a
    ''' non-blank key comes back.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim lLlave As Object = Nothing
        Dim lDescripcion As Object = Nothing

        BuscarProveedor(lLlave, lDescripcion)

        If Not IsNothing(lLlave) AndAlso lLlave.ToString.Trim.Length > 0 Then
            tbProveedor.Text = lLlave.ToString.Trim
            If Not IsNothing(lDescripcion) Then
                tbNombreProveedor.Text = lDescripcion.ToString.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' pRenglon is the grid row last entered; -1 means no row has been entered yet. The Rows.Count
    ''' check covers a stored row beyond a grid that has since been reloaded with fewer rows.
    ''' </summary>
    Private Sub btnDevolucionT_Click(sender As Object, e As EventArgs) Handles btnDevolucionT.Click
        If pRenglon >= 0 AndAlso pRenglon < dgvCompras.Rows.Count Then
            LlenaDetalleDevolucionT(pRenglon)
        End If
    End Sub

    Private Sub btnDevolucionP_Click(sender As Object, e As EventArgs) Handles btnDevolucionP.Click
        If pRenglon >= 0 AndAlso pRenglon < dgvCompras.Rows.Count Then
            LlenaDetalleDevolucionP(pRenglon)
        End If
    End Sub

    ''' <summary>
    ''' Enter looks up the supplier's name for the typed number. Any other key goes through
    ''' SoloNumeros; a result of 0 sets Handled, so the character is dropped and the box holds
    ''' digits only.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = vbKeyReturn Then
            Dim lProveedor As Integer = 0
            ' Text that is not numeric, or a number of 0 or less, skips the lookup and leaves the
            ' name box as it is.
            If IsNumeric(tbProveedor.Text) Then
                lProveedor = tbProveedor.Text
            End If
            If lProveedor > 0 Then
                ' The RFC, RegimenFiscal and PersonaFoM fields go into the same call along with
                ' the connection and the supplier number.
                tbNombreProveedor.Text = BuscarNombreDelProveedor(pBDD, pSRV, lProveedor, RFC, RegimenFiscal, PersonaFoM)
            End If
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The four paging buttons each work out a target page and reload the grid with the same
    ''' filters as a new search.
    ''' </summary>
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

    ''' <summary>
    ''' Keeps the row index so the return buttons know which purchase to open, without depending on
    ''' the grid's current-cell state at click time.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Called after each grid load to right-align the amount and quantity columns and set their
    ''' display formats.
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericos()
        dgvCompras.Columns(rc_TotalPedido).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_TotalSurtido).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_Anticipo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_ACredito).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_TotalPagado).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PorcDescuento).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_Descuento).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_TipoCambio).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTSuridas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTDProveedor).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTVendidas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTDCliente).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTAInventario).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTRInventario).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTMerma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTExistencia).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_PiezasTApartado).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_ValorTCostoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(rc_ValorTCostoME).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Quantities, totals and percentages show three decimals and money amounts show two. For
        ' example, 1234.5 displays as 1,234.500 under the three-decimal format.
        dgvCompras.Columns(rc_TotalPedido).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_TotalSurtido).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_Anticipo).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(rc_ACredito).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(rc_TotalPagado).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(rc_PorcDescuento).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_Descuento).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(rc_TipoCambio).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(rc_PiezasTSuridas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTDProveedor).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTVendidas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTDCliente).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTAInventario).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTRInventario).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTMerma).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTExistencia).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_PiezasTApartado).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(rc_ValorTCostoMN).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(rc_ValorTCostoME).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub
    ''' <summary>
    ''' Fills the three ByRef strings that the paging routines pass to the query routine. The fields
    ''' list is fixed, while the conditions depend on the supplier box, the two check boxes and the
    ''' warehouse.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Dim lProveedor As Integer = 0
        Dim lFechaDesde As Date = Nothing
        Dim lFechaHasta As Date = Nothing
        Dim lFolioDesde As Integer = 0
        Dim lFolioHasta As Integer = 0

        ' Distinct removes duplicate rows from the view. Name and description columns are trimmed
        ' in SQL, and their aliases only change the result headings, not the grid's designer
        ' headings.
        Campos = "Distinct " _
                & "IdCompraE, " _
                & "Proveedor, " _
                & "LTRIM(RTRIM(ProveedorNombre)) as [Proveedor Nombre], " _
                & "[Fecha], " _
                & "[AlmacenCompra], " _
                & "LTRIM(RTRIM([AlmacenNombreCompra])) as [Almacen Compra], " _
                & "[TipoDeDocumento], " _
                & "LTRIM(RTRIM([TipoDeDocumentoDescripcion])) as [TdD.Descripcion], " _
                & "LTRIM(RTRIM([SFactura])) as [Serie Factura], " _
                & "[NFactura], " _
                & "LTRIM(RTRIM(Remision)) as Remision, " _
                & "OrdenDeCompra, " _
                & "FechaPedido, " _
                & "FechaSurtido, " _
                & "TotalPedido, " _
                & "TotalSurtido, " _
                & "Anticipo, " _
                & "ACredito, " _
                & "TotalPagado, " _
                & "PorcentajeDescuento, " _
                & "TotalImporteDescuentoMN, " _
                & "Moneda, " _
                & "TipoCambio, " _
                & "Plazo, " _
                & "LTRIM(RTRIM(PeriodoDeTiempoDescripcion)) as [PdT Descripcion], " _
                & "PiezasTSurtidas, " _
                & "PiezasTDProveedor, " _
                & "PiezasTVendidas, " _
                & "PiezasTDCliente, " _
                & "PiezasTAInventario, " _
                & "PiezasTRInventario, " _
                & "PiezasTMerma, " _
                & "PiezasTExistencia, " _
                & "PiezasTApartado, " _
                & "TotalPrecioFinalMN, " _
                & "TotalPrecioFinalME, " _
                & "Situacion, " _
                & "UsuarioIngreso, " _
                & "FechaIngreso, " _
                & "APartirDe, " _
                & "[Equivalencia en dias], " _
                & "[IdCompraEO], " _
                & "[IdCompraDO]"

        ' Supplier filter only when the box holds a number greater than 0; an empty box searches
        ' all suppliers of the warehouse.
        If IsNumeric(tbProveedor.Text) Then
            lProveedor = tbProveedor.Text
        End If
        If chbUsarFechas.Checked Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        End If
        ' A blank or non-numeric folio box leaves its bound at 0.
        If chbUsarFolios.Checked Then
            If IsNumeric(tbFolioDesde.Text) Then lFolioDesde = tbFolioDesde.Text
            If IsNumeric(tbFolioHasta.Text) Then lFolioHasta = tbFolioHasta.Text
        End If

        ' Built by concatenating numbers and formatted dates. With warehouse 3, supplier 12 and
        ' folios 100 to 200 the result is "AlmacenCompra = 3 And Proveedor = 12 And  IdCompraE >=
        ' 100 and IdCompraE <= 200".
        Condiciones = "AlmacenCompra = " & pAlmacen
        If lProveedor > 0 Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones & "Proveedor = " & lProveedor
        End If
        ' A Date assigned Nothing holds Date.MinValue, so this test is what tells whether the date
        ' box was checked; IsDate alone passes for any Date.
        If IsDate(lFechaDesde) AndAlso lFechaDesde <> Date.MinValue Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones _
                        & "Fecha >= '" & Format(lFechaDesde, "yyyy-MM-dd") _
                        & "' and Fecha <= '" & Format(lFechaHasta, "yyyy-MM-dd") & "'"
        End If
        ' The folio range is added only when the lower folio is greater than 0; the upper folio is
        ' used exactly as typed.
        If lFolioDesde > 0 Then
            Condiciones = Condiciones & " And "
            Condiciones = Condiciones _
                        & " IdCompraE >= " & lFolioDesde _
                        & " and IdCompraE <= " & lFolioHasta
        End If

        ' Newest purchases come first, so page 1 holds the most recent dates.
        OrdenadoPor = "[Fecha] desc"
    End Sub

    ''' <summary>
    ''' Opens the supplier search dialog on table AVI010PRV, with key Proveedor and description
    ''' Nombre. Key and description are returned through the ByRef arguments only when a record was
    ''' chosen.
    ''' </summary>
    Private Sub BuscarProveedor(ByRef Llave As Object, ByRef Descripcion As Object)
        Dim oForma As New clsBuscar.frmBuscar

        With oForma
            .UcBuscar1.BaseDeDatos = pBDD
            .UcBuscar1.Servidor = pSRV
            .UcBuscar1.TablaOVista = "AVI010PRV"
            .UcBuscar1.CampoLlave = "Proveedor"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            ' Modal: the lines below run only after the dialog closes.
            .ShowDialog(Me)
            Try
                If Len(.UcBuscar1.Registro) > 0 Then
                    Llave = .UcBuscar1.Registro
                    Descripcion = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                ' On an exception both outputs become empty strings, which the caller treats the
                ' same as no selection.
                Llave = ""
                Descripcion = ""
            End Try
        End With
        ' The dialog is disposed here once its result has been read.
        oForma.Dispose()
    End Sub
    ''' <summary>
    ''' Must be called after the properties are set: AlmacenNombre is trimmed unconditionally, and
    ''' ProveedorNombre is trimmed whenever Proveedor is greater than 0. Sets the default date range
    ''' to run from January 1 of the current year to now.
    ''' </summary>
    Public Sub InicializarControl()
        Dim Hoy As DateTime = Now
        Dim lWhere As String = ""

        pCargando = True

        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        If pProveedor > 0 Then
            tbProveedor.Text = pProveedor
            tbNombreProveedor.Text = pProveedorNombre.Trim
        End If
        ' Builds a "yyyy/01/01" text for the current year and assigns it to the picker through
        ' implicit string-to-date conversion.
        lWhere = Year(Hoy).ToString.Trim & "/01/01"
        dtpFechaDesde.Value = lWhere
        dtpFechaHasta.Value = Now

        pCargando = False
    End Sub
    ''' <summary>
    ''' Reloads whatever page number is typed in the page box. Non-numeric text gives page 0, which
    ''' is passed as is.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor show before the query runs on the UI thread; the same
        ' pattern starts and ends each paging routine.
        Application.DoEvents()

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            lPagina = tbPagina.Text.Trim
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        ' Afterward, the page and page-count values are written back into the two boxes, so the
        ' boxes show whatever those variables hold after the call.
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_ComprasCompleto", lCampos, lCondiciones, lOrdenadoPor, dgvCompras, rc_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' First page: always requests page 1. This is also the routine behind the search button.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_ComprasCompleto ", lCampos, lCondiciones, lOrdenadoPor, dgvCompras, rc_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Last page: takes the target from the page-count box. For example, a count of 7 requests page
    ''' 7; an empty box requests page 0.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If
        If IsNumeric(tbPaginas.Text) AndAlso lPagina > Integer.Parse(tbPaginas.Text.Trim) Then
            lPagina = Integer.Parse(tbPaginas.Text.Trim)
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_ComprasCompleto", lCampos, lCondiciones, lOrdenadoPor, dgvCompras, rc_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Previous page: the current page minus one, never below 1. For example, page 1 stays 1, and
    ''' page 4 becomes 3.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina -= 1
        If lPagina < 1 Then
            lPagina = 1
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_ComprasCompleto", lCampos, lCondiciones, lOrdenadoPor, dgvCompras, rc_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Next page: the current page plus one, capped at the page count shown. For example, page 7 of
    ''' 7 stays 7. When the count box is empty or 0, the cap makes the request page 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina += 1

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If

        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_ComprasCompleto", lCampos, lCondiciones, lOrdenadoPor, dgvCompras, rc_Columnas, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub

    ''' <summary>
    ''' Partial return. It reads the purchase id from the row's first column, and the supplier from
    ''' the box (0 when not numeric). It sets every property of the detail control before calling
    ''' its InicializarControl, then shows it modally.
    ''' </summary>
    Private Sub LlenaDetalleDevolucionP(Renglon As Integer)
        Dim lIdCompraE As Integer = 0
        Dim lProveedor As Integer = 0

        lIdCompraE = dgvCompras(rc_IdCompraE, Renglon).Value
        If IsNumeric(tbProveedor.Text) Then
            lProveedor = tbProveedor.Text
        End If

        Dim oFrmD As New frmDevolucionDetalle
        With oFrmD.UcDevolucionDetalle1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .DGyCP = pDGyCP
            .Almacen = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .Proveedor = lProveedor
            .ProveedorNombre = pProveedorNombre
            .IdCompraE = lIdCompraE
            ' "P" selects partial processing in the detail control; LlenaDetalleDevolucionT sends
            ' "T" and is otherwise identical.
            .TipoDeProceso = "P"
            .Usuario = pUsuario
            .InicializarControl()
        End With
        oFrmD.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Total return: identical to LlenaDetalleDevolucionP except for the process code.
    ''' </summary>
    Private Sub LlenaDetalleDevolucionT(Renglon As Integer)
        Dim lIdCompraE As Integer = 0
        Dim lProveedor As Integer = 0

        ' The grid value is converted implicitly to Integer, so column 0 must hold a numeric id.
        lIdCompraE = dgvCompras(rc_IdCompraE, Renglon).Value
        If IsNumeric(tbProveedor.Text) Then
            lProveedor = tbProveedor.Text
        End If

        Dim oFrmD As New frmDevolucionDetalle
        With oFrmD.UcDevolucionDetalle1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .DGyCP = pDGyCP
            .Almacen = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .Proveedor = lProveedor
            .ProveedorNombre = pProveedorNombre
            .IdCompraE = lIdCompraE
            .TipoDeProceso = "T"
            .Usuario = pUsuario
            .InicializarControl()
        End With
        oFrmD.ShowDialog(Me)
    End Sub
End Class
