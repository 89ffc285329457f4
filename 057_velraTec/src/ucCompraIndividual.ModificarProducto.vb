Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    Sub InicializarControl()
        Dim ImpuestosIncluidos As Boolean = False
        Cargando = True
        ' Stored as a registry setting by VB's GetSetting; when the "IMPINC" key has never been
        ' saved the default False is used, so "price plus taxes" is the option first selected.
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        ImpuestosIncluidos = GetSetting("AVI7", "COM", "IMPINC", False)
        ' Panel1 is collapsed, so only the second panel of the split shows when the control opens.
        scGridsDeProductos.Panel1Collapsed = True
        rbtnImpuestosIncluidos.Checked = ImpuestosIncluidos
        rbtnPrecioMasImpuestos.Checked = Not ImpuestosIncluidos
        TotalDeProductos = ObtenerCantidadDeProductosDeLaCompra(pBaseDeDatos, pServidor, pIdCompraE)

        ' Each table of pDGyCP is checked for existence and for at least one row before it is
        ' read, so a missing or empty "Generales" table leaves the remission settings as they
        ' were.
        If pDGyCP.Tables.Contains("Generales") Then
            If pDGyCP.Tables("Generales").Rows.Count > 0 Then
                RemisionAutonumerica = CBool(pDGyCP.Tables("Generales").Rows(0)("RemisionAutonumerica"))
                RemisionPrefijo = CStr(pDGyCP.Tables("Generales").Rows(0)("RemisionPrefijo"))
            End If
        End If
        If pDGyCP.Tables.Contains("TDD") Then
            If pDGyCP.Tables("TDD").Rows.Count > 0 Then
                Dim dvTipoDeMovimiento As DataView
                dvTipoDeMovimiento = New DataView(pDGyCP.Tables("TDD"))
                ' Only document types flagged both to show in purchases and to allow direct
                ' capture reach the combo; for example, a type with MostrarEnCompras true but
                ' PermitirCapturaDirecta false is filtered out.
                dvTipoDeMovimiento.RowFilter = "MostrarEnCompras=true and PermitirCapturaDirecta=true"
                cmbTipoDeDocumento.DataSource = dvTipoDeMovimiento
                cmbTipoDeDocumento.ValueMember = "TipoDeDocumento"
                cmbTipoDeDocumento.DisplayMember = "Descripcion"
                ' Clears the automatic first selection made on binding, so no document type is
                ' chosen until the user picks one.
                cmbTipoDeDocumento.SelectedIndex = -1
            End If
        End If
        mdlProcesosGenerales.LLenarComboDeMonedas(cmbMoneda)
        ' National currency is the starting state: the box holds pMON, the check is on and the
        ' rate is 1.00, so national and foreign amounts are equal until another currency is
        ' chosen.
        tbMonedaNacional.Text = pMON
        chbMonedaNacional.Checked = True
        tbTipoCambio.Text = "1.00"

        mdlProcesosGenerales.LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)

        MostrarTotalesME(False)
        ' Cargando is True only while this routine runs; the block above sets combos and checks
        ' while it is raised.
        Cargando = False
    End Sub


    Private Sub btnLeerXLRemision()

    End Sub

    Private Sub btnLeerXLTraspaso()


    End Sub

    Private Sub LimpiarGridsDeImpuestos()
        mdlProcesosGenerales.LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
    End Sub

    ''' <summary>
    ''' Clears dgvProductosOC and fills it from the "Productos" table of dsData, one row per
    ''' purchase-order line, with amounts formatted as text.
    ''' </summary>
    Private Sub LlenaGridProductosOC(dsData As System.Data.DataSet)
        Dim row As DataRow = Nothing
        dgvProductosOC.Visible = False
        lblCargandoInformacion.Visible = True
        lblCargandoInformacion.Refresh()
        ' The label is refreshed and DoEvents lets it paint before the loop starts, since the loop
        ' runs on the UI thread and nothing else redraws until it ends.
        Application.DoEvents()
        ' DataSource is cleared first because a DataGridView that is bound to data does not allow
        ' Rows.Clear.
        dgvProductosOC.DataSource = Nothing
        dgvProductosOC.Rows.Clear()
        CargandoGrid = True
        For Each row In dsData.Tables("Productos").Rows
            With dgvProductosOC
                ' The 13 values fill columns 0 to 12 in order; column 12 gets Nothing. The format
                ' keeps at least two decimals and at most six, so 1234.5 shows as "1,234.50" and
                ' 0.1234567 as "0.123457".
                .Rows.Add(New Object() {row("IdPedidoD"),
                            row("CantidadD"),
                            row("Producto").ToString.Trim,
                            row("Descripcion").ToString.Trim,
                            row("ClaveUnidad").ToString.Trim,
                            Format(row("PrecioUnitarioD"), "###,###,###,##0.00####"),
                            Format(row("PrecioUnitarioMND"), "###,###,###,##0.00####"),
                            Format(row("ImportePedidoD"), "###,###,###,##0.00####"),
                            Format(row("ImportePedidoMND"), "###,###,###,##0.00####"),
                            row("ClaveProdServ"),
                            Format(row("PrecioFinal"), "###,###,###,##0.00####"),
                            Format(row("PrecioFinalMN"), "###,###,###,##0.00####"),
                            Nothing})
            End With
        Next
        ' Columns 5, 7 and 10 hold the unit price, amount and final price in the document
        ' currency; while the national-currency box holds pMON they are hidden, leaving the
        ' national-currency columns 6, 8 and 11.
        If tbMonedaNacional.Text = pMON Then
            dgvProductosOC.Columns(5).Visible = False
            dgvProductosOC.Columns(7).Visible = False
            dgvProductosOC.Columns(10).Visible = False
        Else
            dgvProductosOC.Columns(5).Visible = True
            dgvProductosOC.Columns(7).Visible = True
            dgvProductosOC.Columns(10).Visible = True
        End If


        ' CargandoGrid is lowered only after every row is added, and the grid is shown again only
        ' after columns are resized.
        CargandoGrid = False
        dgvProductosOC.AutoResizeColumns()
        dgvProductosOC.Refresh()
        lblCargandoInformacion.Visible = False
        dgvProductosOC.Visible = True
    End Sub
    ''' <summary>
    ''' Renglon is the index of the dgvProductos row to edit; its column 0 holds the line's
    ''' IdCompraD, which also keys that line's rows in dgvImpRet and dgvImpTra.
    ''' </summary>
    Private Sub ModificaProducto(Renglon As Integer)
        Dim TipoDeDocumento As String = ""
        Dim TipoDeCambio As Decimal = 0.0
        Dim Moneda As String
        Dim TipoMoneda As String

        Dim IdCompraD As Integer = 0
        Dim ImpRet(,) As Object = Nothing
        Dim ImpTra(,) As Object = Nothing


        ' A non-numeric or empty id cell leaves IdCompraD at 0.
        If IsNumeric(dgvProductos.Item(0, Renglon).Value) Then
            IdCompraD = dgvProductos.Item(0, Renglon).Value

        End If
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            TipoDeDocumento = "F"
        End If
        ' A rate that is not numeric leaves TipoDeCambio at 0 and that zero is passed to the
        ' dialog.
        If IsNumeric(tbTipoCambio.Text) Then TipoDeCambio = CDec(tbTipoCambio.Text)
        If chbMonedaNacional.Checked Then
            Moneda = tbMonedaNacional.Text
            TipoMoneda = "Peso Mexicano"
        Else
            ' With national currency unchecked and no currency selected, Moneda and TipoMoneda
            ' stay Nothing when passed to the dialog.
            If cmbMoneda.SelectedIndex >= 0 Then Moneda = cmbMoneda.Text.Trim
            If cmbMoneda.SelectedIndex >= 0 Then TipoMoneda = cmbMoneda.SelectedValue
        End If

        'Obtenemos los impuestos retenidos del producto que se pretende modificar
        For Each row As DataGridViewRow In dgvImpRet.Rows
            ' The array is 8 by n, one column per matching tax row; entries grow along the second
            ' dimension because ReDim Preserve can only resize the last one.
            If dgvImpRet.Item(0, row.Index).Value = IdCompraD Then
                If IsNothing(ImpRet) Then
                    ReDim ImpRet(7, 0)
                Else
                    ReDim Preserve ImpRet(UBound(ImpRet, 1), UBound(ImpRet, 2) + 1)
                End If
                ImpRet(0, UBound(ImpRet, 2)) = dgvImpRet.Item(0, row.Index).Value
                ImpRet(1, UBound(ImpRet, 2)) = dgvImpRet.Item(1, row.Index).Value
                ImpRet(2, UBound(ImpRet, 2)) = dgvImpRet.Item(2, row.Index).Value
                ImpRet(3, UBound(ImpRet, 2)) = dgvImpRet.Item(3, row.Index).Value
                ImpRet(4, UBound(ImpRet, 2)) = dgvImpRet.Item(4, row.Index).Value
                ImpRet(5, UBound(ImpRet, 2)) = dgvImpRet.Item(5, row.Index).Value
                ImpRet(6, UBound(ImpRet, 2)) = dgvImpRet.Item(6, row.Index).Value
                ImpRet(7, UBound(ImpRet, 2)) = dgvImpRet.Item(7, row.Index).Value
            End If
        Next
        'Obtenemos los impuestos trasladados del producto que se pretende modificar
        For Each row As DataGridViewRow In dgvImpTra.Rows
            If dgvImpTra.Item(0, row.Index).Value = IdCompraD Then
                If IsNothing(ImpTra) Then
                    ReDim ImpTra(7, 0)
                Else
                    ReDim Preserve ImpTra(UBound(ImpTra, 1), UBound(ImpTra, 2) + 1)
                End If
                ImpTra(0, UBound(ImpTra, 2)) = dgvImpTra.Item(0, row.Index).Value
                ImpTra(1, UBound(ImpTra, 2)) = dgvImpTra.Item(1, row.Index).Value
                ImpTra(2, UBound(ImpTra, 2)) = dgvImpTra.Item(2, row.Index).Value
                ImpTra(3, UBound(ImpTra, 2)) = dgvImpTra.Item(3, row.Index).Value
                ImpTra(4, UBound(ImpTra, 2)) = dgvImpTra.Item(4, row.Index).Value
                ImpTra(5, UBound(ImpTra, 2)) = dgvImpTra.Item(5, row.Index).Value
                ImpTra(6, UBound(ImpTra, 2)) = dgvImpTra.Item(6, row.Index).Value
                ImpTra(7, UBound(ImpTra, 2)) = dgvImpTra.Item(7, row.Index).Value
            End If
        Next
        ' The edited row is coloured light green; nothing in this routine resets the colour.
        dgvProductos.Rows(Renglon).DefaultCellStyle.BackColor = Color.LightGreen
        TipoDeDocumento = cmbTipoDeDocumento.SelectedValue
        Dim fCP As New frmCapturarProducto
        fCP.Text = IIf(TipoDeDocumento = "F", "Captura de productos [Factura]", "Captura de productos [Remision/Nota/Inventario/Traspaso]")


        ' All of these properties are set before InicializarControl is called so the product
        ' control starts with the server, database, warehouse, currency, rate and line id already
        ' known.
        fCP.UcProducto1.ProcesoDeOperacion = 3
        fCP.UcProducto1.SRV = pServidor
        fCP.UcProducto1.BDD = pBaseDeDatos
        fCP.UcProducto1.AlmacenCompra = pAlmacenCompra
        fCP.UcProducto1.IdCompraE = pIdCompraE
        fCP.UcProducto1.Moneda = Moneda
        fCP.UcProducto1.TipoDeCambio = TipoDeCambio
        fCP.UcProducto1.TipoMoneda = TipoMoneda
        fCP.UcProducto1.DGyCP = pDGyCP
        fCP.UcProducto1.FormaDeIngreso = "C"
        fCP.UcProducto1.NombreDeUsuario = pNombreDeUsuario
        fCP.UcProducto1.IdCompraD = IdCompraD
        fCP.UcProducto1.InicializarControl()
        fCP.UcProducto1.Producto = ""
        fCP.StartPosition = FormStartPosition.CenterScreen
        fCP.WindowState = FormWindowState.Normal
        ' ShowDialog is modal, so the code below runs only after the capture form closes; results
        ' are applied only when its Salir is "A", otherwise the row keeps its old values.
        fCP.ShowDialog(Me)
        If fCP.UcProducto1.Salir = "A" Then
            Dim Cantidad As Decimal = 0D
            Dim Rubro(21) As Object
            Dim TotalImporte As Decimal = 0D
            Dim TotalImporteMN As Decimal = 0D


            Dim PrecioUnitario As Decimal = 0D
            Dim PrecioUnitarioMN As Decimal = 0D

            CargandoGrid = True
            Cantidad = fCP.UcProducto1.Cantidad
            dgvProductos.Item(2, Renglon).Value = Cantidad
            dgvProductos.Item(3, Renglon).Value = fCP.UcProducto1.Producto
            dgvProductos.Item(4, Renglon).Value = fCP.UcProducto1.Descripcion
            dgvProductos.Item(5, Renglon).Value = fCP.UcProducto1.Presentacion
            dgvProductos.Item(6, Renglon).Value = fCP.UcProducto1.Contenido
            dgvProductos.Item(7, Renglon).Value = fCP.UcProducto1.ClaveMedida
            dgvProductos.Item(8, Renglon).Value = fCP.UcProducto1.Unidad

            PrecioUnitario = fCP.UcProducto1.PrecioUnitario
            ' For example, a PrecioUnitario of 1234.5 is stored in the grid as the text
            ' "1,234.50".
            dgvProductos.Item(9, Renglon).Value = Format(PrecioUnitario, "###,###,###,##0.00")
            PrecioUnitarioMN = fCP.UcProducto1.PrecioUnitarioMN
            dgvProductos.Item(10, Renglon).Value = Format(PrecioUnitarioMN, "###,###,###,##0.00")
            dgvProductos.Item(11, Renglon).Value = fCP.UcProducto1.DescuentoUnitario
            ' The arrays from the dialog replace the ones built above; from here on they alone
            ' decide which taxes are written.
            ImpRet = fCP.UcProducto1.ImpRet
            ImpTra = fCP.UcProducto1.ImpTra

            '####################################################################################
            'Calculamos el importe
            '####################################################################################
            TotalImporte = Cantidad * PrecioUnitario
            ' For example, Cantidad 3 and PrecioUnitario 12.50 give 37.50; with PrecioUnitarioMN
            ' 250.00 the national amount below is 750.00.
            dgvProductos.Item(16, Renglon).Value = Format(TotalImporte, "###,###,###,##0.00")

            'Calculamos el importe en moneda nacional
            TotalImporteMN = Cantidad * PrecioUnitarioMN
            dgvProductos.Item(17, Renglon).Value = Format(TotalImporteMN, "###,###,###,##0.00")
            dgvProductos.Item(18, Renglon).Value = fCP.UcProducto1.ClaveSAT


            ' The document tax grids are refilled from pDGyCP before the captured taxes are marked
            ' on them.
            LimpiarGridsDeImpuestos()
            For R As Integer = dgvImpRet.Rows.Count - 1 To 0 Step -1
                If dgvImpRet.Item(0, R).Value = IdCompraD Then dgvImpRet.Rows.RemoveAt(R)
            Next
            For R As Integer = dgvImpTra.Rows.Count - 1 To 0 Step -1
                If dgvImpTra.Item(0, R).Value = IdCompraD Then dgvImpTra.Rows.RemoveAt(R)
            Next
            '#----------------------------------------------------------
            '#- Pasamos los impuestos retenidos del producto capturado al
            '#- Grid que contiene todos los impuestos del documento.
            '#----------------------------------------------------------
            '#----------------------------------------------------------------------------------------------
            '#- Recordar que en esta matriz estan los diferentes impuestos que se le aplicaron al producto
            '#----------------------------------------------------------------------------------------------
            If Not IsNothing(ImpRet) Then
                ' For each captured tax I, the catalog rows of dgvImpuestosR are scanned: a row
                ' whose column 2 equals ImpRet(7, I) is checked, gets the amount ImpRet(5, I) in
                ' column 11, is shown, and adds one detail row to dgvImpRet.
                For I As Integer = 0 To UBound(ImpRet, 2)
                    For Each row As DataGridViewRow In dgvImpuestosR.Rows
                        If row.Cells(2).Value = ImpRet(7, I) Then
                            row.Cells(0).Value = True
                            row.Cells(11).Value = ImpRet(5, I)
                            dgvImpuestosR.Rows(row.Index).Visible = True

                            Dim LI(7) As Object
                            ' The detail row's columns are 0 line id, 1 line amount as text, 2
                            ' catalog column 1, 3 catalog column 7, 4 catalog column 6, 5 tax
                            ' amount, 6 catalog column 3, 7 the tax key;
                            ' MostrarImpuestosDelProducto matches on columns 3, 4 and 6 of this
                            ' layout.
                            dgvImpRet.Rows.Add(LI)
                            dgvImpRet.Item(0, dgvImpRet.Rows.Count - 1).Value = IdCompraD
                            dgvImpRet.Item(1, dgvImpRet.Rows.Count - 1).Value = Format(TotalImporte, "###,###,###,##0.00")
                            dgvImpRet.Item(2, dgvImpRet.Rows.Count - 1).Value = row.Cells(1).Value
                            dgvImpRet.Item(3, dgvImpRet.Rows.Count - 1).Value = row.Cells(7).Value
                            dgvImpRet.Item(4, dgvImpRet.Rows.Count - 1).Value = row.Cells(6).Value
                            dgvImpRet.Item(5, dgvImpRet.Rows.Count - 1).Value = ImpRet(5, I)
                            dgvImpRet.Item(6, dgvImpRet.Rows.Count - 1).Value = row.Cells(3).Value
                            dgvImpRet.Item(7, dgvImpRet.Rows.Count - 1).Value = ImpRet(7, I)
                        ElseIf row.Cells(0).Value = False Then
                            dgvImpuestosR.Rows(row.Index).Visible = False
                        End If
                    Next
                Next
            Else
                ' When the product has no withheld taxes the whole withheld-tax grid is emptied.
                dgvImpuestosR.Rows.Clear()
            End If

            '#----------------------------------------------------------
            '#- Pasamos los impuestos trasladados del producto capturado al
            '#- Grid que contiene todos los impuestos del documento.
            '#-----------------------------------------------------------
            '#----------------------------------------------------------------------------------------------
            '#- Recordar que en esta matriz estan los diferentes impuestos que se le aplicaron al producto
            '#----------------------------------------------------------------------------------------------
            If Not IsNothing(ImpTra) Then
                ' Same steps as the withheld taxes, applied to dgvImpuestosT and the detail grid
                ' dgvImpTra.
                For I As Integer = 0 To UBound(ImpTra, 2)
                    For Each row As DataGridViewRow In dgvImpuestosT.Rows
                        If row.Cells(2).Value = ImpTra(7, I) Then
                            row.Cells(0).Value = True
                            row.Cells(11).Value = ImpTra(5, I)
                            dgvImpuestosT.Rows(row.Index).Visible = True

                            Dim LI(7) As Object
                            dgvImpTra.Rows.Add(LI)
                            dgvImpTra.Item(0, dgvImpTra.Rows.Count - 1).Value = IdCompraD
                            dgvImpTra.Item(1, dgvImpTra.Rows.Count - 1).Value = Format(TotalImporte, "###,###,###,##0.00")
                            dgvImpTra.Item(2, dgvImpTra.Rows.Count - 1).Value = row.Cells(1).Value
                            dgvImpTra.Item(3, dgvImpTra.Rows.Count - 1).Value = row.Cells(7).Value
                            dgvImpTra.Item(4, dgvImpTra.Rows.Count - 1).Value = row.Cells(6).Value
                            dgvImpTra.Item(5, dgvImpTra.Rows.Count - 1).Value = ImpTra(5, I)
                            dgvImpTra.Item(6, dgvImpTra.Rows.Count - 1).Value = row.Cells(3).Value
                            dgvImpTra.Item(7, dgvImpTra.Rows.Count - 1).Value = ImpTra(7, I)
                        ElseIf row.Cells(0).Value = False Then
                            dgvImpuestosT.Rows(row.Index).Visible = False
                        End If
                    Next
                Next
            Else
                dgvImpuestosT.Rows.Clear()
            End If

            CargandoGrid = False
            dgvProductos.AutoResizeColumns()
            ' Totals are summed only after the row and both tax detail grids hold the new values.
            SumarizaDetalleDeProductos(dgvProductos)
            ' The grid scrolls to and selects its last row, whichever row was edited.
            dgvProductos.FirstDisplayedScrollingRowIndex = dgvProductos.Rows.Count - 1
            dgvProductos.ClearSelection()
            dgvProductos.CurrentRow.Selected = False
            dgvProductos.Rows(dgvProductos.Rows.Count - 1).Selected = True

        End If
        fCP.Dispose()
        fCP = Nothing
        ' Focus returns to the add button whether or not the capture was accepted.
        btnAgregarProducto.Focus()

    End Sub

    ''' <summary>
    ''' Marks on the document tax grids the taxes recorded in dgvImpRet and dgvImpTra for the given
    ''' line; catalog rows are only checked, never unchecked, so earlier checks stay.
    ''' </summary>
    Private Sub MostrarImpuestosDelProducto(IdCompraD As Integer)
        '##########################################################################################
        '### Mostramos en el grid dgvImpuestosR que contiene los impuestos del documento
        '### los impuestos del producto seleccionado.
        '##########################################################################################
        If dgvImpRet.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvImpRet.Rows
                ' A detail row belongs to the line when its column 0 equals IdCompraD.
                If row.Cells(0).Value = IdCompraD Then
                    For Each rowR As DataGridViewRow In dgvImpuestosR.Rows
                        ' A catalog row matches when its columns 3, 7 and 6 equal detail columns
                        ' 6, 3 and 4, the same catalog columns ModificaProducto copied into the
                        ' detail row; all three must agree.
                        If rowR.Cells(3).Value = row.Cells(6).Value And rowR.Cells(7).Value = row.Cells(3).Value And rowR.Cells(6).Value = row.Cells(4).Value Then
                            rowR.Cells(0).Value = True
                            rowR.Cells(11).Value = row.Cells(5).Value
                            ' The catalog's column 2 is written back into detail column 7, keeping
                            ' the detail row's tax key in step with the catalog.
                            row.Cells(7).Value = rowR.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            ' An empty withheld-tax detail grid empties the withheld-tax catalog grid as well.
            dgvImpuestosR.Rows.Clear()
        End If
        If dgvImpTra.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvImpTra.Rows
                If row.Cells(0).Value = IdCompraD Then
                    For Each rowT As DataGridViewRow In dgvImpuestosT.Rows
                        If rowT.Cells(3).Value = row.Cells(6).Value And rowT.Cells(7).Value = row.Cells(3).Value And rowT.Cells(6).Value = row.Cells(4).Value Then
                            rowT.Cells(0).Value = True
                            rowT.Cells(11).Value = row.Cells(5).Value
                            row.Cells(7).Value = rowT.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            dgvImpuestosT.Rows.Clear()
        End If
        ' Both grids are repainted so the cell values changed above show at once.
        dgvImpuestosR.Refresh()
        dgvImpuestosT.Refresh()
    End Sub
End Class
