Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    'Grid de Productos
    '   columnas pre-definidadas del grid de arts...



    ''' <summary>
    ''' Loads a purchase from a DataSet holding an Articulos table and an Impuestos table, in two
    ''' passes over the articles. The first pass registers a detail record per article, copies that
    ''' line's retained and transferred taxes into ImpuestosN tagged with the new detail id, and
    ''' adds a row to the product grid. The tax grids are then filled from ImpuestosN. The second
    ''' pass updates inventory, the four price lists and the stored taxes of every line. It ends by
    ''' totalling the grid and locking the form. ALM, NAV, ZNA and ANA are only passed on to
    ''' ActualizarRegistroCompraDetalleInventario.
    ''' </summary>
    Private Sub ProcesarElInventario(ALM As Integer, NAV As Integer, ZNA As Integer, ANA As Integer,
                                     dsArticulos As DataSet)
        ' Price lists and taxes are always recorded with this currency and an exchange rate of 1.
        ' The rate typed in tbTipoCambio is not used by this method.
        Dim Moneda As Object = "MXN"
        Dim TipoCambio As Decimal = 1.0
        Dim Registros = 0
        Dim intContador As Integer = 0
        Dim TotalRetMN As Decimal = 0 'Para guardar la cuenta del total de los impuestos
        Dim TotalTraMN As Decimal = 0 'Para guardar la cuenta del total de los impuestos
        ' When the Articulos table is absent nothing is loaded, but the field locking at the end
        ' of the method still runs.
        If dsArticulos.Tables.Contains("Articulos") Then
            If dsArticulos.Tables("Articulos").Rows.Count > 0 Then
                Registros = dsArticulos.Tables("Articulos").Rows.Count
                ' DataSource is cleared before Rows.Clear, because rows can only be removed that
                ' way from an unbound grid. All three grids start empty, so reloading does not mix
                ' old and new lines.
                dgvProductos.DataSource = Nothing
                dgvProductos.Rows.Clear()
                dgvImpRet.DataSource = Nothing
                dgvImpRet.Rows.Clear()
                dgvImpTra.DataSource = Nothing
                dgvImpTra.Rows.Clear()
                ' DoEvents lets the wait cursor paint before the long loop blocks the UI thread.
                CargandoGrid = True
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                ' The purchase header is registered only once per control. A later load reuses
                ' pIdCompraE, so its lines attach to the same purchase.
                If pIdCompraE = 0 Then
                    pIdCompraE = RegistrarCompraInventario()
                    tbIdCompraE.Text = pIdCompraE
                End If
                ' When header registration returns 0 or less, no lines, taxes or inventory are
                ' processed at all.
                If pIdCompraE > 0 Then
                    CrearTablaDeImpuestosN(dsArticulos)
                    Dim ProgreOC As New frmProgressBar
                    Dim ProgreACT As frmProgressBar = Nothing
                    Try
                    With ProgreOC
                        .Text = "GENERANDO INFORMACION"
                        .ValorMinimo = 0
                        .ValorMaximo = Registros
                        .Valor = 0
                        .TopMost = True
                        .StartPosition = FormStartPosition.CenterParent
                        .Show()
                    End With
                    ' Hiding the grid during the bulk add avoids a repaint for each added row.
                    dgvProductos.Visible = False
                    Dim dtImpuestos As DataTable = Nothing
                    Dim drImpuestos As DataRow() = Nothing
                    For Each drArt As DataRow In dsArticulos.Tables("Articulos").Rows
                        Dim IdDetalle As Integer = 0
                        ' The 22-slot array, indices 0 to 21, only creates an empty row. Its cells
                        ' are then set one by one through their column indexes.
                        Dim row_Articulos(21) As Object
                        Dim TotalImpRetMN As Decimal = 0
                        Dim TotalImpTraMN As Decimal = 0
                        ' IdDetalle is reset to 0 just above, so a detail record is registered for
                        ' every article.
                        If IdDetalle = 0 Then
                            IdDetalle = RegistrarCompraDetalle(drArt("Producto"))
                        End If
                        ' The new detail id is written back into the article row and accepted,
                        ' because the second pass reads it from there with CInt. An article whose
                        ' registration returned 0 or less keeps that value, gets no grid row, and
                        ' is still passed to the update pass.
                        drArt("IdCompraD") = IdDetalle
                        dsArticulos.AcceptChanges()
                        If IdDetalle > 0 Then
                            dtImpuestos = dsArticulos.Tables("Impuestos").Clone
                            ' The filter is built by concatenation, so Secuencia must render as a
                            ' plain number for the Select expression to parse. Only the retained
                            ' ('R') taxes of this article are taken here.
                            drImpuestos = dsArticulos.Tables("Impuestos").Select("Secuencia=" & drArt("Secuencia") & " and TipoDeImpuesto = 'R'")
                            If drImpuestos.Count > 0 Then
                                For Each drImpuesto As DataRow In drImpuestos
                                    drImpuesto("IdCompraD") = IdDetalle
                                    ' Retained amounts are added without a numeric check, unlike
                                    ' the transferred ones below.
                                    TotalImpRetMN += drImpuesto("Importe")
                                    ' The arguments are positional, so their order must match the
                                    ' column order of the ImpuestosN table. The new detail id goes
                                    ' first, so each copied tax is tied to its saved line.
                                    dsArticulos.Tables("ImpuestosN").Rows.Add(IdDetalle, drImpuesto("Secuencia"), drImpuesto("TipoDeImpuesto"), drImpuesto("Impuesto"), drImpuesto("Tasa"),
                                                                                drImpuesto("Importe"), drImpuesto("Base"), drImpuesto("TipoFactor"), drImpuesto("ClaveImpuesto"), drImpuesto("Porcentaje"), drImpuesto("Moneda"),
                                                                                drImpuesto("TipoCambio"))
                                    dtImpuestos.AcceptChanges()
                                Next
                            End If
                            dtImpuestos = dsArticulos.Tables("Impuestos").Clone
                            drImpuestos = dsArticulos.Tables("Impuestos").Select("Secuencia=" & drArt("Secuencia") & " and TipoDeImpuesto = 'T'")
                            If drImpuestos.Count > 0 Then
                                For Each drImpuesto As DataRow In drImpuestos
                                    drImpuesto("IdCompraD") = IdDetalle
                                    ' A transferred tax whose Importe is not numeric is still
                                    ' copied to ImpuestosN, but it adds nothing to the line's tax
                                    ' total.
                                    If IsNumeric(drImpuesto("Importe")) Then
                                        TotalImpTraMN += drImpuesto("Importe")
                                    End If
                                    dsArticulos.Tables("ImpuestosN").Rows.Add(IdDetalle, drImpuesto("Secuencia"), drImpuesto("TipoDeImpuesto"), drImpuesto("Impuesto"), drImpuesto("Tasa"),
                                                                                drImpuesto("Importe"), drImpuesto("Base"), drImpuesto("TipoFactor"), drImpuesto("ClaveImpuesto"), drImpuesto("Porcentaje"), drImpuesto("Moneda"),
                                                                                drImpuesto("TipoCambio"))
                                    dtImpuestos.AcceptChanges()
                                Next
                            End If
                            dgvProductos.Rows.Add(row_Articulos)
                            dgvProductos.Item(0, dgvProductos.Rows.Count - 1).Value = IdDetalle
                            dgvProductos.Item(1, dgvProductos.Rows.Count - 1).Value = drArt("Secuencia")
                            dgvProductos.Item(2, dgvProductos.Rows.Count - 1).Value = drArt("Cantidad")
                            dgvProductos.Item(3, dgvProductos.Rows.Count - 1).Value = drArt("Producto")
                            dgvProductos.Item(4, dgvProductos.Rows.Count - 1).Value = drArt("Descripcion")
                            dgvProductos.Item(5, dgvProductos.Rows.Count - 1).Value = drArt("Presentacion")
                            dgvProductos.Item(6, dgvProductos.Rows.Count - 1).Value = drArt("Contenido")
                            dgvProductos.Item(7, dgvProductos.Rows.Count - 1).Value = drArt("UnidadMedida")
                            ' The format keeps at least two decimals and up to six. For example,
                            ' 1234.5 shows as 1,234.50 and 0.1234567 as 0.123457. Cells therefore
                            ' hold formatted text, which SumarizaDetalleDeProductos later reads
                            ' back.
                            dgvProductos.Item(9, dgvProductos.Rows.Count - 1).Value = Format(drArt("Costo"), "###,###,###,##0.00####")
                            dgvProductos.Item(10, dgvProductos.Rows.Count - 1).Value = Format(drArt("CostoMN"), "###,###,###,##0.00####")
                            dgvProductos.Item(11, dgvProductos.Rows.Count - 1).Value = 0
                            dgvProductos.Item(12, dgvProductos.Rows.Count - 1).Value = Format(TotalImpRetMN, "###,###,###,##0.00####")
                            ' Columns 12 and gp_ImpuestoRMN get the same retained total, and
                            ' gp_ImpuestoT and gp_ImpuestoTMN get the same transferred total. No
                            ' exchange rate is applied at this point.
                            dgvProductos.Item(gp_ImpuestoRMN, dgvProductos.Rows.Count - 1).Value = Format(TotalImpRetMN, "###,###,###,##0.00####")
                            dgvProductos.Item(gp_ImpuestoT, dgvProductos.Rows.Count - 1).Value = Format(TotalImpTraMN, "###,###,###,##0.00####")
                            dgvProductos.Item(gp_ImpuestoTMN, dgvProductos.Rows.Count - 1).Value = Format(TotalImpTraMN, "###,###,###,##0.00####")
                            ' The line total is Cantidad times Costo, for example 3 × 12.50 =
                            ' 37.50, written to both column 16 and gp_TotalMN. A non-numeric
                            ' quantity gives 0.00 in both.
                            If IsNumeric(drArt("Cantidad")) Then
                                dgvProductos.Item(16, dgvProductos.Rows.Count - 1).Value = Format(drArt("Cantidad") * drArt("Costo"), "###,###,###,##0.00####")
                                dgvProductos.Item(gp_TotalMN, dgvProductos.Rows.Count - 1).Value = Format(drArt("Cantidad") * drArt("Costo"), "###,###,###,##0.00####")
                            Else
                                dgvProductos.Item(16, dgvProductos.Rows.Count - 1).Value = Format(0, "###,###,###,##0.00####")
                                dgvProductos.Item(gp_TotalMN, dgvProductos.Rows.Count - 1).Value = Format(0, "###,###,###,##0.00####")
                            End If
                            dgvProductos.Item(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = drArt("ClaveProdServ").ToString
                            ' Edit and delete cells start blank. Those columns are hidden and made
                            ' read-only by ProtegerCamposPorXL at the end.
                            dgvProductos.Item(gp_Modificar, dgvProductos.Rows.Count - 1).Value = ""
                            dgvProductos.Item(gp_Borrar, dgvProductos.Rows.Count - 1).Value = ""
                        End If
                        intContador += 1
                        ProgreOC.Valor = intContador
                        ProgreOC.Refresh()
                    Next
                    ' After the load, column 7 is visible, and columns 9, 12 and 13 to 16 are
                    ' hidden. Column 10, which holds CostoMN, stays visible.
                    dgvProductos.Columns(7).Visible = True
                    dgvProductos.Columns(9).Visible = False
                    dgvProductos.Columns(12).Visible = False
                    dgvProductos.Columns(gp_ImpuestoRMN).Visible = False
                    dgvProductos.Columns(gp_ImpuestoT).Visible = False
                    dgvProductos.Columns(gp_ImpuestoTMN).Visible = False
                    dgvProductos.Columns(16).Visible = False
                    'Guardar los Impuestos
                    dtImpuestos = dsArticulos.Tables("ImpuestosN").Clone
                    ' ImpuestosN now holds the taxes of every registered line, so the retained
                    ' grid lists all of them together, one row per tax. It is not grouped by
                    ' article.
                    drImpuestos = dsArticulos.Tables("ImpuestosN").Select("TipoDeImpuesto = 'R'")
                    For Each drImpuesto As DataRow In drImpuestos
                        Dim row_Articulos(8) As Object
                        ' Tax grid rows are made from a 9-slot array, and cells 0 to 7 are then
                        ' filled.
                        dgvImpRet.Rows.Add(row_Articulos)
                        dgvImpRet.Item(0, dgvImpRet.Rows.Count - 1).Value = drImpuesto("IdCompraD")
                        dgvImpRet.Item(1, dgvImpRet.Rows.Count - 1).Value = drImpuesto("Base")
                        dgvImpRet.Item(2, dgvImpRet.Rows.Count - 1).Value = drImpuesto("Impuesto")
                        dgvImpRet.Item(3, dgvImpRet.Rows.Count - 1).Value = drImpuesto("TipoFactor")
                        dgvImpRet.Item(4, dgvImpRet.Rows.Count - 1).Value = drImpuesto("Tasa")
                        dgvImpRet.Item(5, dgvImpRet.Rows.Count - 1).Value = drImpuesto("Importe")
                        TotalRetMN += drImpuesto("Importe")
                        dgvImpRet.Item(6, dgvImpRet.Rows.Count - 1).Value = drImpuesto("ClaveImpuesto")
                        dgvImpRet.Item(7, dgvImpRet.Rows.Count - 1).Value = drImpuesto("Porcentaje")
                    Next
                    dtImpuestos = dsArticulos.Tables("ImpuestosN").Clone
                    ' Transferred taxes fill dgvImpTra the same way that retained taxes fill
                    ' dgvImpRet.
                    drImpuestos = dsArticulos.Tables("ImpuestosN").Select("TipoDeImpuesto = 'T'")
                    For Each drImpuesto As DataRow In drImpuestos
                        Dim row_Articulos(8) As Object
                        dgvImpTra.Rows.Add(row_Articulos)
                        dgvImpTra.Item(0, dgvImpTra.Rows.Count - 1).Value = drImpuesto("IdCompraD")
                        dgvImpTra.Item(1, dgvImpTra.Rows.Count - 1).Value = drImpuesto("Base")
                        dgvImpTra.Item(2, dgvImpTra.Rows.Count - 1).Value = drImpuesto("Impuesto")
                        dgvImpTra.Item(3, dgvImpTra.Rows.Count - 1).Value = drImpuesto("TipoFactor")
                        dgvImpTra.Item(4, dgvImpTra.Rows.Count - 1).Value = drImpuesto("Tasa")
                        dgvImpTra.Item(5, dgvImpTra.Rows.Count - 1).Value = drImpuesto("Importe")
                        If IsNumeric(drImpuesto("Importe")) Then
                            TotalTraMN += drImpuesto("Importe")
                        End If
                        dgvImpTra.Item(6, dgvImpTra.Rows.Count - 1).Value = drImpuesto("ClaveImpuesto")
                        dgvImpTra.Item(7, dgvImpTra.Rows.Count - 1).Value = drImpuesto("Porcentaje")
                    Next
                    dgvProductos.Visible = True
                    ' The first progress form is disposed before the second one is created, so
                    ' only one is shown at a time.
                    ProgreOC.Hide()
                    ProgreOC.Dispose()
                    ProgreOC = Nothing
                    intContador = 0
                    'Actualizar Inventario
                    ProgreACT = New frmProgressBar
                    With ProgreACT
                        .Text = "ACTUALIZANDO ARTICULOS"
                        .ValorMinimo = 0
                        .ValorMaximo = dsArticulos.Tables("Articulos").Rows.Count
                        .Valor = 0
                        .TopMost = True
                        .StartPosition = FormStartPosition.CenterParent
                        .Show()
                    End With
                    dgvProductos.Visible = False
                    ' Second pass. It relies on IdCompraD having been written into every article
                    ' row during the first pass.
                    For Each drArt As DataRow In dsArticulos.Tables("Articulos").Rows
                        Dim IdDetalle As Integer = 0
                        IdDetalle = CInt(drArt("IdCompraD"))
                        ActualizarRegistroCompraDetalleInventario(IdDetalle, ALM, NAV, ZNA, ANA, drArt)
                        'Actualizar la lista de precios
                        For ListaPrecio As Integer = 0 To 3
                            Dim PrecioLista As Decimal = 0
                            Dim BaseLista As Decimal = 0
                            Dim PrecioConDescLista As Boolean = False
                            Dim FechaDesde As Object = DBNull.Value
                            Dim FechaHasta As Object = DBNull.Value
                            Dim Unidad As Decimal = 0
                            Dim CantidadPresentacion As Decimal = 0
                            Dim CantidadTotal As Decimal = 0
                            Select Case ListaPrecio
                                Case 0
                                    PrecioLista = drArt("PrecioLista0")
                                Case 1
                                    PrecioLista = drArt("PrecioLista1")
                                Case 2
                                    PrecioLista = drArt("PrecioLista2")
                                Case 3
                                    PrecioLista = drArt("PrecioLista3")
                            End Select
                            ActualizarListaDePrecioDelProducto(pIdCompraE, IdDetalle, ListaPrecio, PrecioLista, Moneda, TipoCambio, BaseLista, PrecioConDescLista, FechaDesde, FechaHasta, Unidad, CantidadPresentacion, CantidadTotal)
                        Next


                        dsArticulos.Tables("ImpuestosN").Clone()
                        ' Taxes are matched to the line by Secuencia, not by IdCompraD. Articles
                        ' sharing a Secuencia would each receive the taxes of both.
                        Dim drImpuestosN = dsArticulos.Tables("ImpuestosN").Select("Secuencia = " & drArt("Secuencia") & " and TipoDeImpuesto = 'R'")
                        For Each drImpN As DataRow In drImpuestosN
                            ' Each ImpuestosN row is stored against the header id and this line's
                            ' detail id, retained taxes first and transferred taxes second.
                            ActualizarRegistroImpuestosDetalleInventario(pIdCompraE, IdDetalle, Moneda, TipoCambio, drImpN)
                        Next
                        dsArticulos.Tables("ImpuestosN").Clone()
                        drImpuestosN = dsArticulos.Tables("ImpuestosN").Select("Secuencia = " & drArt("Secuencia") & " and TipoDeImpuesto = 'T'")
                        For Each drImpN As DataRow In drImpuestosN
                            ActualizarRegistroImpuestosDetalleInventario(pIdCompraE, IdDetalle, Moneda, TipoCambio, drImpN)
                        Next
                        intContador += 1
                        ProgreACT.Valor = intContador
                        ProgreACT.Refresh()
                        ' The column visibility from the first pass is applied again on every
                        ' iteration. The end state is the same as after the first pass.
                        dgvProductos.Columns(7).Visible = True
                        dgvProductos.Columns(9).Visible = False
                        dgvProductos.Columns(12).Visible = False
                        dgvProductos.Columns(gp_ImpuestoRMN).Visible = False
                        dgvProductos.Columns(gp_ImpuestoT).Visible = False
                        dgvProductos.Columns(gp_ImpuestoTMN).Visible = False
                        dgvProductos.Columns(16).Visible = False
                    Next
                    dgvProductos.Visible = True
                    ProgreACT.Hide()
                    ProgreACT.Dispose()
                    ProgreACT = Nothing
                    Me.Cursor = Cursors.Default
                    Application.DoEvents()
                    ' CargandoGrid is True only while this method fills the grids. It is cleared
                    ' before the resize and the totals run.
                    CargandoGrid = False
                    dgvProductos.AutoResizeColumns()
                    ' Totals are computed from the grid's cells, not from the DataSet.
                    SumarizaDetalleDeProductos(dgvProductos)
                    Finally
                        If ProgreOC IsNot Nothing Then ProgreOC.Dispose()
                        If ProgreACT IsNot Nothing Then ProgreACT.Dispose()
                        dgvProductos.Visible = True
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            Else
                MsgBox("No se ingresó el Id de la tabla de inventarios principal. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR INVENTARIO(E)")
            End If
        End If
        ' Both calls run whether or not any article was loaded.
        CeldasInteresesSoloLectura(False)
        ProtegerCamposPorXL()
    End Sub

    ''' <summary>
    ''' Locks the form after a spreadsheet load. Unlike ProtegerCamposPorXML, it disables the whole
    ''' invoice panel and the spreadsheet button. It also leaves tbTotalSurtido editable and in the
    ''' tab order, so that field stays open for entry.
    ''' </summary>
    Private Sub ProtegerCamposPorXL()
        pnlDocumento.Enabled = False
        pnlFactura.Enabled = False
        btnLeerXL.Enabled = False
        dtpFechaFactura.Enabled = False
        cmbMoneda.Enabled = False
        tbTipoCambio.ReadOnly = True
        tbTipoCambio.TabStop = False
        mtbUUID.ReadOnly = True
        mtbUUID.TabStop = False
        tbTotalSurtido.ReadOnly = False
        tbTotalSurtido.TabStop = True
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        ' The edit and delete columns are both made read-only and hidden, so loaded lines cannot
        ' be changed or removed from the grid.
        dgvProductos.Columns(gp_Modificar).ReadOnly = True
        dgvProductos.Columns(gp_Borrar).ReadOnly = True
        dgvProductos.Columns(gp_Modificar).Visible = False
        dgvProductos.Columns(gp_Borrar).Visible = False
        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False
        ' The edit button is disabled and also hidden, so no path back to edit mode stays on
        ' screen.
        btnEditar.Enabled = False
        btnEditar.Visible = False
    End Sub

    ''' <summary>
    ''' Locks the form after an electronic invoice load. Instead of disabling pnlFactura, it makes
    ''' the series and number boxes read-only and removes them from the tab order, so they stay
    ''' readable. tbTotalSurtido is also locked here, unlike in the spreadsheet variant.
    ''' </summary>
    Private Sub ProtegerCamposPorXML()
        pnlDocumento.Enabled = False
        btnLeerXML.Enabled = False
        tbSFactura.ReadOnly = True
        tbSFactura.TabStop = False
        tbNFactura.ReadOnly = True
        tbNFactura.TabStop = False

        dtpFechaFactura.Enabled = False
        cmbMoneda.Enabled = False
        tbTipoCambio.ReadOnly = True
        tbTipoCambio.TabStop = False
        mtbUUID.ReadOnly = True
        mtbUUID.TabStop = False
        ' With an electronic invoice, the supplied total cannot be typed over.
        tbTotalSurtido.ReadOnly = True
        tbTotalSurtido.TabStop = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        dgvProductos.Columns(gp_Modificar).ReadOnly = True
        dgvProductos.Columns(gp_Borrar).ReadOnly = True
        dgvProductos.Columns(gp_Modificar).Visible = False
        dgvProductos.Columns(gp_Borrar).Visible = False
        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False
        btnEditar.Enabled = False
        btnEditar.Visible = False
    End Sub

    ''' <summary>
    ''' Releases one COM reference and swallows any exception from the release. A full garbage
    ''' collection is forced in every case by the Finally block.
    ''' </summary>
    Private Sub ReleaseExcelObject(obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Totals the product grid into the footer boxes, in document currency and in local currency.
    ''' Each row contributes its quantity from column 2, retained tax from column 12, transferred
    ''' tax from gp_ImpuestoT and line total from column 16. Any cell that is not numeric counts as
    ''' 0.
    ''' </summary>
    Public Sub SumarizaDetalleDeProductos(Grid As DataGridView)
        Dim Cantidad As Decimal = 0.0
        Dim ImporteTotal As Decimal = 0.0
        Dim ImpuestosTra As Decimal = 0.0
        Dim ImpuestosRet As Decimal = 0.0
        Dim ImporteTotalMN As Decimal = 0.0
        Dim ImpuestosTraMN As Decimal = 0.0
        Dim ImpuestosRetMN As Decimal = 0.0
        ' The exchange rate defaults to 1 and changes only when tbTipoCambio holds numeric text.
        Dim TipoCambio As Decimal = 1.0
        If IsNumeric(tbTipoCambio.Text) Then
            Decimal.TryParse(tbTipoCambio.Text, TipoCambio)
        End If
        For intRow As Integer = 0 To Grid.Rows.Count - 1
            Dim RowCant As Decimal = 0.0
            Dim RowImpTot As Decimal = 0.0
            Dim RowImpTra As Decimal = 0.0
            Dim RowImpRet As Decimal = 0.0
            Dim RowImpTotMN As Decimal = 0.0
            Dim RowImpTraMN As Decimal = 0.0
            Dim RowImpRetMN As Decimal = 0.0
            ' Grid cells hold formatted text with thousands separators. They pass IsNumeric and
            ' are converted to Decimal on assignment.
            If IsNumeric(Grid.Item(2, intRow).Value) Then
                RowCant = Grid.Item(2, intRow).Value
            End If
            If IsNumeric(Grid.Item(12, intRow).Value) Then
                RowImpRet = Grid.Item(12, intRow).Value
            End If
            If IsNumeric(Grid.Item(gp_ImpuestoT, intRow).Value) Then
                RowImpTra = Grid.Item(gp_ImpuestoT, intRow).Value
            End If
            If IsNumeric(Grid.Item(16, intRow).Value) Then
                RowImpTot = Grid.Item(16, intRow).Value
            End If
            ' Local-currency figures are the row values times the rate. For example, with a rate
            ' of 20, a line total of 100 and transferred tax of 16 give 2000 and 320.
            RowImpRetMN = RowImpRet * TipoCambio
            RowImpTraMN = RowImpTra * TipoCambio
            RowImpTotMN = RowImpTot * TipoCambio
            Cantidad += RowCant
            ImpuestosRet += RowImpRet
            ImpuestosTra += RowImpTra
            ImporteTotal += RowImpTot
            ImpuestosRetMN += RowImpRetMN
            ImpuestosTraMN += RowImpTraMN
            ImporteTotalMN += RowImpTotMN
        Next
        ' Pieces show three decimals, and the money boxes show two.
        tbPiezasSurtidas.Text = Format(Cantidad, "###,###,###,##0.000")
        tbTotalImpRet.Text = Format(ImpuestosRet, "###,###,###,##0.00")
        tbTotalImpTra.Text = Format(ImpuestosTra, "###,###,###,##0.00")
        tbTotalImpRetMN.Text = Format(ImpuestosRetMN, "###,###,###,##0.00")
        tbTotalImpTraMN.Text = Format(ImpuestosTraMN, "###,###,###,##0.00")
        ' With taxes included, only the transferred tax is taken out of the subtotal, and retained
        ' tax is not. In the example above, the subtotal is 100 − 16 = 84, and the local-currency
        ' subtotal is 2000 − 320 = 1680. Otherwise the subtotal is the line total itself.
        If rbtnImpuestosIncluidos.Checked = True Then
            tbSubTotal.Text = Format(ImporteTotal - ImpuestosTra, "###,###,###,##0.00")
            tbSubTotalMN.Text = Format(ImporteTotalMN - ImpuestosTraMN, "###,###,###,##0.00")
        Else
            tbSubTotal.Text = Format(ImporteTotal, "###,###,###,##0.00")
            tbSubTotalMN.Text = Format(ImporteTotalMN, "###,###,###,##0.00")
        End If
        ' Called only after every footer box has been refreshed.
        CalcularTotalCompra()
    End Sub


End Class
