' Turns a DataSet of imported purchase lines and their taxes into stored purchase records and the
' rows of this control's product and tax grids. The table builders recreate the "Articulos",
' "Impuestos" and "ImpuestosN" tables. ProcesarElInventario then reads them in two passes. The
' first pass makes sure a purchase header id exists, registers a detail id for each article,
' copies that article's taxes into "ImpuestosN" tagged with the id, and fills the grids. The
' second pass updates each detail, its four price lists and its tax records.
' ActualizaInformacionDelCombo reloads the currency catalogue into the shared pDGyCP DataSet, an
' XML file and the currency combo.
Partial Public Class ucCompra
    Inherits UserControl

    ''' <summary>
    ''' Column indexes in dgvProductos for the retained and transferred tax totals and their MN
    ''' copies. ProcesarElInventario fills these columns for each row and then hides them.
    ''' </summary>
    Const gp_ImpuestoR As Integer = 12
    Const gp_ImpuestoRMN As Integer = 13
    Const gp_ImpuestoT As Integer = 14
    Const gp_ImpuestoTMN As Integer = 15
    ''' <summary>
    ''' Columns 19 and 20 of dgvProductos are set to an empty string on every loaded row.
    ''' </summary>
    Const gp_Modificar As Integer = 19
    Const gp_Borrar As Integer = 20


    ''' <summary>
    ''' Rebuilds an empty "Articulos" table, discarding any rows already there. ProcesarElInventario
    ''' reads these columns by name, so a renamed column breaks it at run time. IdCompraD starts
    ''' empty and is filled during the first pass.
    ''' </summary>
    Private Sub CrearTablaDeArticulos(ByRef dsArticulos As DataSet)
        Dim newTable As DataTable
        ' DataSet.Tables.Add throws DuplicateNameException for a name already present, so the old
        ' table must be removed first.
        If dsArticulos.Tables.Contains("Articulos") = True Then
            dsArticulos.Tables.Remove("Articulos")
        End If
        newTable = New DataTable("Articulos")
        newTable.Columns.Add("IdCompraD", GetType(Integer))
        newTable.Columns.Add("Secuencia", GetType(Integer))
        newTable.Columns.Add("Cantidad", GetType(Decimal))
        newTable.Columns.Add("Producto", GetType(String))
        newTable.Columns.Add("CodigoAlterno", GetType(String))
        newTable.Columns.Add("Descripcion", GetType(String))
        newTable.Columns.Add("Presentacion", GetType(Integer))
        newTable.Columns.Add("Contenido", GetType(Decimal))
        newTable.Columns.Add("UnidadMedida", GetType(String))
        newTable.Columns.Add("Costo", GetType(Decimal))
        newTable.Columns.Add("CostoMN", GetType(Decimal))
        newTable.Columns.Add("Descuento", GetType(Decimal))
        newTable.Columns.Add("ImpuestoR", GetType(Decimal))
        newTable.Columns.Add("ImpuestoRMN", GetType(Decimal))
        newTable.Columns.Add("ImpuestoT", GetType(Decimal))
        newTable.Columns.Add("ImpuestoTMN", GetType(Decimal))
        newTable.Columns.Add("Total", GetType(Decimal))
        newTable.Columns.Add("TotalMN", GetType(Decimal))
        newTable.Columns.Add("Marca", GetType(Integer))
        newTable.Columns.Add("Departamento", GetType(Integer))
        newTable.Columns.Add("Familia", GetType(Integer))
        ' The four price lists are read in the second pass, where loop index 0 to 3 picks
        ' PrecioLista0 to PrecioLista3 and is also sent as the list number.
        newTable.Columns.Add("PrecioLista0", GetType(Decimal))
        newTable.Columns.Add("PrecioLista1", GetType(Decimal))
        newTable.Columns.Add("PrecioLista2", GetType(Decimal))
        newTable.Columns.Add("PrecioLista3", GetType(Decimal))
        newTable.Columns.Add("ClaveProdServ", GetType(String))
        newTable.Columns.Add("TasaIVA", GetType(Decimal))
        newTable.Columns.Add("TasaIEPS", GetType(Decimal))
        dsArticulos.Tables.Add(newTable)
    End Sub

    ''' <summary>
    ''' Rebuilds the per-article tax table. Each row links to its article through Secuencia and is
    ''' split by TipoDeImpuesto 'R' (retained) or 'T' (transferred) in the filters of
    ''' ProcesarElInventario.
    ''' </summary>
    Private Sub CrearTablaDeImpuestos(ByRef dsArticulos As DataSet)
        Dim newTable As DataTable
        If dsArticulos.Tables.Contains("Impuestos") = True Then
            dsArticulos.Tables.Remove("Impuestos")
        End If
        newTable = New DataTable("Impuestos")
        ' The column order here must stay identical to "ImpuestosN", whose rows are added
        ' positionally from these values.
        newTable.Columns.Add("IdCompraD", GetType(Integer))
        newTable.Columns.Add("Secuencia", GetType(Integer))
        newTable.Columns.Add("TipoDeImpuesto", GetType(String))
        newTable.Columns.Add("Impuesto", GetType(String))
        newTable.Columns.Add("Tasa", GetType(Decimal))
        newTable.Columns.Add("Importe", GetType(Decimal))
        newTable.Columns.Add("Base", GetType(Decimal))
        newTable.Columns.Add("TipoFactor", GetType(String))
        newTable.Columns.Add("ClaveImpuesto", GetType(String))
        newTable.Columns.Add("Porcentaje", GetType(Integer))
        newTable.Columns.Add("Moneda", GetType(String))
        newTable.Columns.Add("TipoCambio", GetType(Decimal))

        dsArticulos.Tables.Add(newTable)
    End Sub

    ''' <summary>
    ''' Rebuilds "ImpuestosN" empty at the start of each processing run, so taxes copied in an
    ''' earlier run are not counted twice. The columns must keep this order because Rows.Add in
    ''' ProcesarElInventario passes the twelve values by position.
    ''' </summary>
    Private Sub CrearTablaDeImpuestosN(ByRef dsArticulos As DataSet)
        Dim newTable As DataTable
        If dsArticulos.Tables.Contains("ImpuestosN") = True Then
            dsArticulos.Tables.Remove("ImpuestosN")
        End If
        newTable = New DataTable("ImpuestosN")
        newTable.Columns.Add("IdCompraD", GetType(Integer))
        newTable.Columns.Add("Secuencia", GetType(Integer))
        newTable.Columns.Add("TipoDeImpuesto", GetType(String))
        newTable.Columns.Add("Impuesto", GetType(String))
        newTable.Columns.Add("Tasa", GetType(Decimal))
        newTable.Columns.Add("Importe", GetType(Decimal))
        newTable.Columns.Add("Base", GetType(Decimal))
        newTable.Columns.Add("TipoFactor", GetType(String))
        newTable.Columns.Add("ClaveImpuesto", GetType(String))
        newTable.Columns.Add("Porcentaje", GetType(Integer))
        newTable.Columns.Add("Moneda", GetType(String))
        newTable.Columns.Add("TipoCambio", GetType(Decimal))

        dsArticulos.Tables.Add(newTable)
    End Sub


    ' alm,nav,zna,ana
    Private Sub ProcesarElInventario(ByVal ALM As Integer, ByVal NAV As Integer, ByVal ZNA As Integer, ByVal ANA As Integer, ByVal dsArticulos As DataSet)
        ' Every price-list and tax update in the second pass is sent with currency "MXN" and
        ' exchange rate 1.
        Dim Moneda As Object = "MXN"
        Dim TipoDeCambio As Decimal = 1
        Dim tArticulos As Integer = 0
        Dim cArticulos As Integer = 0
        Dim oProgressBar As frmProgressBar
        Dim oProgressBarAct As frmProgressBar

        Dim tabla As DataTable
        Dim Rows() As DataRow
        Dim TotImpRet As Decimal = 0
        Dim TotImpTra As Decimal = 0

        ' A missing "Articulos" table skips all processing and goes straight to the two calls at
        ' the end. A table with no rows shows the error message instead.
        If dsArticulos.Tables.Contains("Articulos") = True Then
            If dsArticulos.Tables("Articulos").Rows.Count > 0 Then
                tArticulos = dsArticulos.Tables("Articulos").Rows.Count

                Dim row As DataRow

                ' DataGridView.Rows.Clear and Rows.Add need an unbound grid, so each grid is
                ' detached from its DataSource before clearing. Rows are then added by hand.
                dgvProductos.DataSource = Nothing
                dgvProductos.Rows.Clear()

                WithholdingTaxGrid.DataSource = Nothing
                WithholdingTaxGrid.Rows.Clear()
                TransferredTaxGrid.DataSource = Nothing
                TransferredTaxGrid.Rows.Clear()


                ' CargandoGrid stays True while the grids are being rebuilt. It is cleared after
                ' the second pass, or right away when no header id could be obtained.
                CargandoGrid = True
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor and the cleared grids paint before the long loops
                ' start.
                Application.DoEvents()

                ' The header is registered only when pIdCompraE is still 0. A later run reuses the
                ' same header id, which is shown in tbIdCompraE.
                If pIdCompraE = 0 Then
                    pIdCompraE = RegistrarCompraInventario()
                    tbIdCompraE.Text = pIdCompraE
                End If

                ' A header id of 0 or less skips both passes and only resets the loading flag and
                ' the cursor.
                If pIdCompraE > 0 Then
                    Try

                    CrearTablaDeImpuestosN(dsArticulos)


                    ' Progress runs from 0 to the article count and moves one step for each
                    ' article, whether or not its detail was registered.
                    oProgressBar = New frmProgressBar
                    With oProgressBar
                        .Text = "GENERANDO INFORMACION"
                        .ValorMinimo = 0
                        .ValorMaximo = tArticulos
                        .Valor = 0
                        .TopMost = True
                        .StartPosition = FormStartPosition.CenterParent
                        .Show()
                    End With
                    ' The grid stays hidden while cells are written one by one, and is shown again
                    ' after the tax grids are loaded.
                    dgvProductos.Visible = False

                    tabla = Nothing
                    Rows = Nothing

                    Dim IdCompraD As Integer

                    ' First pass: register a detail for each article, tag and copy its taxes into
                    ' "ImpuestosN", and add its grid row.
                    For Each row In dsArticulos.Tables("Articulos").Rows
                        IdCompraD = 0
                        'UnitsInStock(Unidad de Medida)
                        Dim datos(21) As Object
                        Dim TotImpR As Decimal = 0
                        Dim TotImpT As Decimal = 0

                        ' RegistrarCompraDetalle returns the detail id for the product. The id is
                        ' written back into the article row so the second pass can read it.
                        If IdCompraD = 0 Then IdCompraD = RegistrarCompraDetalle(row.Item("Producto"))

                        row.Item("IdCompraD") = IdCompraD
                        ' AcceptChanges on the whole DataSet also commits the rows added to
                        ' "ImpuestosN" in earlier iterations.
                        dsArticulos.AcceptChanges()

                        ' When the returned id is 0 or less, the article gets no tax copies and no
                        ' grid row. The value still stays in its IdCompraD column for the second
                        ' pass.
                        If IdCompraD > 0 Then
                            tabla = dsArticulos.Tables("Impuestos").Clone
                            ' nueva seccion para insertar datos de impuestos por articulo
                            Rows = dsArticulos.Tables("Impuestos").Select("Secuencia=" & row.Item("Secuencia") & " and TipoDeImpuesto = 'R'")
                            ' Retained taxes matching this article's Secuencia are summed into
                            ' TotImpR. Each one is copied into "ImpuestosN" with the new detail
                            ' id, and the source row is stamped with it too. For example, retained
                            ' amounts of 10 and 6.67 give TotImpR = 16.67.
                            If Rows.Count > 0 Then
                                For Each x_row As DataRow In Rows
                                    x_row.Item("IdCompraD") = IdCompraD
                                    TotImpR += x_row.Item("Importe")
                                    dsArticulos.Tables("ImpuestosN").Rows.Add(IdCompraD, x_row.Item("Secuencia"), x_row.Item("TipoDeImpuesto"), x_row.Item("Impuesto"), x_row.Item("Tasa"),
                            x_row.Item("Importe"), x_row.Item("Base"), x_row.Item("TipoFactor"), x_row.Item("ClaveImpuesto"), x_row.Item("Porcentaje"), x_row.Item("Moneda"), x_row.Item("TipoCambio"))
                                    tabla.AcceptChanges()
                                Next
                            End If

                            tabla = dsArticulos.Tables("Impuestos").Clone
                            ' nueva seccion para insertar datos de impuestos por articulo
                            Rows = dsArticulos.Tables("Impuestos").Select("Secuencia=" & row.Item("Secuencia") & " and TipoDeImpuesto = 'T'")
                            ' Same handling for transferred taxes, summed into TotImpT.
                            If Rows.Count > 0 Then
                                For Each x_row As DataRow In Rows
                                    x_row.Item("IdCompraD") = IdCompraD
                                    TotImpT += x_row.Item("Importe")
                                    dsArticulos.Tables("ImpuestosN").Rows.Add(IdCompraD, x_row.Item("Secuencia"), x_row.Item("TipoDeImpuesto"), x_row.Item("Impuesto"), x_row.Item("Tasa"),
                            x_row.Item("Importe"), x_row.Item("Base"), x_row.Item("TipoFactor"), x_row.Item("ClaveImpuesto"), x_row.Item("Porcentaje"), x_row.Item("Moneda"), x_row.Item("TipoCambio"))
                                    tabla.AcceptChanges()
                                Next
                            End If

                            ' Adds a row of empty values; every cell is then written by index on
                            ' the last row of the grid.
                            dgvProductos.Rows.Add(datos)
                            dgvProductos.Item(0, dgvProductos.Rows.Count - 1).Value = IdCompraD
                            dgvProductos.Item(1, dgvProductos.Rows.Count - 1).Value = row.Item("Secuencia")
                            dgvProductos.Item(2, dgvProductos.Rows.Count - 1).Value = row.Item("Cantidad")
                            dgvProductos.Item(3, dgvProductos.Rows.Count - 1).Value = row.Item("Producto")
                            dgvProductos.Item(4, dgvProductos.Rows.Count - 1).Value = row.Item("Descripcion")
                            dgvProductos.Item(5, dgvProductos.Rows.Count - 1).Value = row.Item("Presentacion")
                            dgvProductos.Item(6, dgvProductos.Rows.Count - 1).Value = row.Item("Contenido")
                            dgvProductos.Item(7, dgvProductos.Rows.Count - 1).Value = row.Item("UnidadMedida")
                            ' The pattern groups thousands and shows two to six decimals: 1234.5
                            ' becomes "1,234.50" and 0.1234567 becomes "0.123457".
                            dgvProductos.Item(9, dgvProductos.Rows.Count - 1).Value = Format(row.Item("Costo"), "###,###,###,##0.00####")
                            dgvProductos.Item(gp_PrecioMN, dgvProductos.Rows.Count - 1).Value = Format(row.Item("CostoMN"), "###,###,###,##0.00####")
                            ' The discount cell is always 0 here; the article's Descuento column
                            ' is not read.
                            dgvProductos.Item(gp_Descuento, dgvProductos.Rows.Count - 1).Value = 0
                            ' The MN tax columns get the same totals as the plain ones, with no
                            ' exchange rate applied.
                            dgvProductos.Item(gp_ImpuestoR, dgvProductos.Rows.Count - 1).Value = Format(TotImpR, "###,###,###,##0.00####")
                            dgvProductos.Item(gp_ImpuestoRMN, dgvProductos.Rows.Count - 1).Value = Format(TotImpR, "###,###,###,##0.00####")
                            dgvProductos.Item(gp_ImpuestoT, dgvProductos.Rows.Count - 1).Value = Format(TotImpT, "###,###,###,##0.00####")
                            dgvProductos.Item(gp_ImpuestoTMN, dgvProductos.Rows.Count - 1).Value = Format(TotImpT, "###,###,###,##0.00####")

                            ' Column 16 uses Costo and gp_TotalMN uses CostoMN. For example, Cantidad 3
                            ' and Costo 12.5 put "37.50" in column 16.
                            dgvProductos.Item(16, dgvProductos.Rows.Count - 1).Value = Format(row.Item("Cantidad") * row.Item("Costo"), "###,###,###,##0.00####")
                            dgvProductos.Item(gp_TotalMN, dgvProductos.Rows.Count - 1).Value = Format(row.Item("Cantidad") * row.Item("CostoMN"), "###,###,###,##0.00####")
                            ' ToString turns a DBNull ClaveProdServ into an empty string.
                            dgvProductos.Item(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = row.Item("ClaveProdServ").ToString
                            dgvProductos.Item(gp_Modificar, dgvProductos.Rows.Count - 1).Value = ""
                            dgvProductos.Item(gp_Borrar, dgvProductos.Rows.Count - 1).Value = ""

                        End If
                        ' The counter advances for every article, including ones whose detail id
                        ' was 0 or less.
                        cArticulos += 1
                        oProgressBar.Valor = cArticulos
                        oProgressBar.Refresh()
                    Next
                    ' After the fill, column 7 is shown and the Costo, tax-total and column 16
                    ' cells are hidden. The MN price and total columns stay visible.
                    dgvProductos.Columns(7).Visible = True
                    dgvProductos.Columns(9).Visible = False
                    dgvProductos.Columns(gp_ImpuestoR).Visible = False
                    dgvProductos.Columns(gp_ImpuestoRMN).Visible = False
                    dgvProductos.Columns(gp_ImpuestoT).Visible = False
                    dgvProductos.Columns(gp_ImpuestoTMN).Visible = False
                    dgvProductos.Columns(16).Visible = False

                    ' ************************************************************
                    ' aquie se debe procesar el grid para cargar los impuestos

                    tabla = dsArticulos.Tables("ImpuestosN").Clone
                    ' Each retained tax copied in the first pass becomes one row of
                    ' WithholdingTaxGrid, across all articles.
                    Rows = dsArticulos.Tables("ImpuestosN").Select("TipoDeImpuesto = 'R'")
                    For Each x_row As DataRow In Rows
                        Dim ImpuestoRet(8) As Object
                        WithholdingTaxGrid.Rows.Add(ImpuestoRet)
                        WithholdingTaxGrid.Item(0, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("IdCompraD")
                        WithholdingTaxGrid.Item(0, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("Secuencia")
                        WithholdingTaxGrid.Item(1, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("Base")
                        WithholdingTaxGrid.Item(2, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("Impuesto")
                        WithholdingTaxGrid.Item(3, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("TipoFactor")
                        WithholdingTaxGrid.Item(4, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("Tasa")
                        WithholdingTaxGrid.Item(5, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("Importe")
                        ' TotImpRet sums the retained amounts of every article; TotImpTra does the
                        ' same for the transferred grid.
                        TotImpRet += x_row.Item("Importe")
                        WithholdingTaxGrid.Item(6, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("ClaveImpuesto")
                        WithholdingTaxGrid.Item(7, WithholdingTaxGrid.Rows.Count - 1).Value = x_row.Item("Porcentaje")
                    Next

                    tabla = dsArticulos.Tables("ImpuestosN").Clone
                    ' Transferred taxes fill TransferredTaxGrid in the same column layout as the
                    ' retained grid.
                    Rows = dsArticulos.Tables("ImpuestosN").Select("TipoDeImpuesto = 'T'")
                    For Each x_row As DataRow In Rows
                        Dim ImpuestoTra(8) As Object
                        TransferredTaxGrid.Rows.Add(ImpuestoTra)
                        TransferredTaxGrid.Item(0, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("IdCompraD")
                        TransferredTaxGrid.Item(0, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("Secuencia")
                        TransferredTaxGrid.Item(1, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("Base")
                        TransferredTaxGrid.Item(2, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("Impuesto")
                        TransferredTaxGrid.Item(3, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("TipoFactor")
                        TransferredTaxGrid.Item(4, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("Tasa")
                        TransferredTaxGrid.Item(5, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("Importe")
                        TotImpTra += x_row.Item("Importe")
                        TransferredTaxGrid.Item(6, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("ClaveImpuesto")
                        TransferredTaxGrid.Item(7, TransferredTaxGrid.Rows.Count - 1).Value = x_row.Item("Porcentaje")
                    Next

                    dgvProductos.Visible = True
                    ' The first progress form is disposed and set to Nothing so the Finally block
                    ' does not dispose it again.
                    oProgressBar.Hide()
                    oProgressBar.Dispose()
                    oProgressBar = Nothing

                    cArticulos = 0
                    ' A second progress form tracks the update pass with the same range, one step
                    ' per article.
                    oProgressBarAct = New frmProgressBar
                    With oProgressBarAct
                        .Text = "ACTUALIZANDO ARTICULOS"
                        .ValorMinimo = 0
                        .ValorMaximo = dsArticulos.Tables("Articulos").Rows.Count
                        .Valor = 0
                        .TopMost = True
                        .StartPosition = FormStartPosition.CenterParent
                        .Show()
                    End With
                    dgvProductos.Visible = False

                    ' rutina para registros de informacion general

                    For Each row In dsArticulos.Tables("Articulos").Rows
                        Dim pIdCompraD As Integer = 0
                        ' Reads the detail id written in the first pass; this pass therefore
                        ' depends on the first one having run over the same rows.
                        pIdCompraD = row.Item("IdCompraD")
                        ActualizarRegistroCompraDetalleInventario(pIdCompraD, ALM, NAV, ZNA, ANA, row)

                        ' Sends four price-list updates, with ii as the list number. For example,
                        ' ii = 2 sends PrecioLista2. The remaining arguments are fixed: zero
                        ' units, not over-read, null expiry and lot, and zero average and net
                        ' costs.
                        For ii As Integer = 0 To 3
                            Dim pPrecio As Decimal = 0
                            Dim pUnidades As Decimal = 0
                            Dim pSobreLeido As Boolean = False
                            Dim pFechaDeVencimiento As Object = DBNull.Value
                            Dim pLote As Object = DBNull.Value
                            Dim pClaveCostoPromedio As Decimal = 0
                            Dim pCostoPromedio As Decimal = 0
                            Dim pCostoNeto As Decimal = 0
                            Select Case ii
                                Case 0
                                    ' The PrecioLista columns must hold values, because a DBNull
                                    ' cannot be converted to the Decimal pPrecio.
                                    pPrecio = row.Item("PrecioLista0")
                                Case 1
                                    pPrecio = row.Item("PrecioLista1")
                                Case 2
                                    pPrecio = row.Item("PrecioLista2")
                                Case 3
                                    pPrecio = row.Item("PrecioLista3")
                            End Select

                            ActualizarListaDePrecioDelProducto(pIdCompraE, pIdCompraD, ii, pPrecio,
                                                        Moneda, TipoDeCambio, pUnidades,
                                                        pSobreLeido, pFechaDeVencimiento,
                                                        pLote, pClaveCostoPromedio, pCostoPromedio,
                                                        pCostoNeto)
                        Next

                        ' The stored taxes for this article are taken from "ImpuestosN" by
                        ' Secuencia, retained ones first and then transferred ones. Each row is
                        ' sent with the header and detail ids, MXN and rate 1.
                        tabla = dsArticulos.Tables("ImpuestosN").Clone
                        Rows = dsArticulos.Tables("ImpuestosN").Select("Secuencia = " & row.Item("Secuencia") & " and TipoDeImpuesto = 'R'")
                        For Each x_row As DataRow In Rows
                            ActualizarRegistroImpuestosDetalleInventario(pIdCompraE, pIdCompraD, Moneda, TipoDeCambio, x_row)
                        Next

                        tabla = dsArticulos.Tables("ImpuestosN").Clone
                        Rows = dsArticulos.Tables("ImpuestosN").Select("Secuencia = " & row.Item("Secuencia") & " and TipoDeImpuesto = 'T'")
                        For Each x_row As DataRow In Rows
                            ActualizarRegistroImpuestosDetalleInventario(pIdCompraE, pIdCompraD, Moneda, TipoDeCambio, x_row)
                        Next

                        cArticulos += 1
                        oProgressBarAct.Valor = cArticulos
                        oProgressBarAct.Refresh()

                        ' Repeats, for each article, the same column visibility applied after the
                        ' first pass.
                        dgvProductos.Columns(7).Visible = True
                        dgvProductos.Columns(9).Visible = False
                        dgvProductos.Columns(gp_ImpuestoR).Visible = False
                        dgvProductos.Columns(gp_ImpuestoRMN).Visible = False
                        dgvProductos.Columns(gp_ImpuestoT).Visible = False
                        dgvProductos.Columns(gp_ImpuestoTMN).Visible = False
                        dgvProductos.Columns(16).Visible = False
                    Next

                    dgvProductos.Visible = True
                    oProgressBarAct.Hide()
                    oProgressBarAct.Dispose()
                    oProgressBarAct = Nothing

                    Me.Cursor = Cursors.Default
                    Application.DoEvents()

                    ' CargandoGrid is cleared before the columns are resized and the totals are
                    ' summarized from dgvProductos.
                    CargandoGrid = False
                    dgvProductos.AutoResizeColumns()
                    SumarizaDetalleDeProductos(dgvProductos)
                    Finally
                        ' Disposes a progress form only if it is still referenced, which happens
                        ' when an exception left it open. The cursor is reset on every exit from
                        ' the Try.
                        If oProgressBar IsNot Nothing Then oProgressBar.Dispose()
                        If oProgressBarAct IsNot Nothing Then oProgressBarAct.Dispose()
                        Me.Cursor = Cursors.Default
                    End Try
                Else
                    CargandoGrid = False
                    Me.Cursor = Cursors.Default
                End If
            Else
                ' Reached when "Articulos" exists but has no rows.
                MsgBox("No se ingresó el Id de la tabla de inventarios principal. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR INVENTARIO(E)")
            End If
        End If

        ' Runs on every path through the procedure, including when the "Articulos" table is
        ' missing.
        CeldasInteresesSoloLectura(False)
        ProtegerCamposPorXL()
    End Sub

    Private Sub btnLeerXLRemision()

    End Sub

    Private Sub btnLeerXLTraspaso()

    End Sub

    Private Sub ActualizaInformacionDeImpuestos()
        Dim tReader As OleDb.OleDbDataReader = Nothing
        If tReader.HasRows Then
            MoverInformacionDeImpuestosAEstructura(tReader)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the catalogue to reload from the clicked button's Name. Only "btnTipoDeMoneda" is
    ''' handled; any other name does nothing.
    ''' </summary>
    Private Sub ActualizaInformacionDelCombo(ByVal Boton As Button)
        Dim res As New DataSet
        Dim oReader As OleDb.OleDbDataReader = Nothing
        Dim pposicion As Object = Nothing
        Dim oProcesarXML As New clsArchivosXML.clsProcesarArchivosXML
        Dim ret As String
        ret = Boton.Name
        Select Case ret
            Case "btnTipoDeMoneda"
                ' Keeps the current selection so it can be restored after the combo is refilled.
                pposicion = cmbMoneda.SelectedIndex
                ' Deletes both the cached XML file and the "TdeMSAT" table first, so Tables.Add
                ' below does not hit a duplicate name.
                oProcesarXML.BorrarArchivoXML("TdeMSAT")
                oProcesarXML.BorrarDataTable(pDGyCP, "TdeMSAT")
                oReader = oConsTDM.ConsultaTiposDeMonedaPorDescripcion(pBaseDeDatos, pServidor)
                ' With no rows, no "TdeMSAT" table is added. pDGyCP.Tables("TdeMSAT") then yields
                ' Nothing for the combo fill and the XML write.
                If oReader.HasRows Then
                    pDGyCP.Tables.Add("TdeMSAT")
                    ' Load reads every row the reader returns into the new table.
                    pDGyCP.Tables("TdeMSAT").Load(oReader)
                End If
                ' Fills the combo with Descripcion as the displayed text and Moneda as the value.
                oProcGenerales.LlenarComboDS(cmbMoneda, pDGyCP.Tables("TdeMSAT"), "Descripcion", "Moneda")
                ' Writes the reloaded table back to its XML cache so the catalogue is stored
                ' again.
                oProcesarXML.CrearArchivoXML(pDGyCP, "TdeMSAT")
                ' The saved index must still exist in the refilled list, because setting an
                ' out-of-range SelectedIndex throws ArgumentOutOfRangeException.
                cmbMoneda.SelectedIndex = pposicion
        End Select
    End Sub


End Class
