' Moves the rows of a DataSet and a data reader into this control's grids and shared tax
' structures, then totals the product grid. MoverInformacionDeProductosAPantalla fills
' dgvProductos from the CompraD table and chooses which currency columns show.
' MoverInformacionDeImpuestosAPantalla fills the withheld and transferred tax grids from
' ImpuestosRyT. MoverInformacionDeImpuestosAEstructura instead appends reader rows into the shared
' ConImpR and ConImpT parallel arrays. SumarizaDetalleDeProductos reads the product grid's text
' back, derives MN amounts from the exchange rate box, writes the totals boxes and then calls
' CalcularTotalCompra. The remaining members toggle the totals boxes, filter keystrokes to digits
' and count flagged withheld-tax rows.
Imports clsGARLERA7N
Imports clsBuscar
Imports garveVex
Imports clsBuscarProveedor

Partial Public Class ucIngresarCompra
    Inherits UserControl

#Region "Inicio/Salida"
#Region "Impuestos"
    ''' <summary>
    ''' Rebuilds dgvProductos from the CompraD table. The grid is hidden and a loading label shown
    ''' while rows are added, and both are swapped back only at the end, so an exception midway
    ''' leaves the grid hidden and CargandoGrid set to True.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(ByVal dsData As DataSet)
        dgvProductos.Visible = False
        lblCargandoInformacion.Visible = True
        ' Refresh paints the label at once and DoEvents lets pending messages run, so the label is
        ' visible before the loop keeps the UI thread busy.
        lblCargandoInformacion.Refresh()
        Application.DoEvents()
        ' Existing rows are removed, so a reload replaces the grid's contents instead of appending
        ' to them.
        dgvProductos.Rows.Clear()
        Dim pImportesImp As Decimal = 0
        Dim pImportesImpMN As Decimal = 0
        Dim pImpuestosT As Decimal = 0
        Dim pImpuestosTMN As Decimal = 0
        Dim pGranTotal As Decimal = 0
        Dim pGranTotalMN As Decimal = 0
        Dim pDescuento As Decimal = 0
        If IsNumeric(tbDescuento.Text) Then pDescuento = CDec(tbDescuento.Text)
        ' CargandoGrid stays True for the whole fill and is reset to False only after the column
        ' visibility has been set.
        CargandoGrid = True
        For Each rowData As DataRow In dsData.Tables("CompraD").Rows
            ' Rows whose IdCompraD is not numeric, such as a null key, are skipped entirely and
            ' add no grid row.
            If IsNumeric(rowData.Item("IdCompraD")) Then
                With dgvProductos
                    ' New Object(30) has 31 elements, one null per column, so every cell starts
                    ' empty; column 1 is never written here and stays empty.
                    .Rows.Add(New Object(30) {})
                    .Item(0, .Rows.Count - 1).Value = rowData.Item("IdCompraD")
                    .Item(2, .Rows.Count - 1).Value = rowData.Item("PiezasSurtidas")
                    .Item(3, .Rows.Count - 1).Value = rowData.Item("Producto").ToString.Trim
                    .Item(4, .Rows.Count - 1).Value = rowData.Item("Descripcion").ToString.Trim
                    .Item(5, .Rows.Count - 1).Value = rowData.Item("Presentacion").ToString.Trim
                    .Item(6, .Rows.Count - 1).Value = rowData.Item("ContenidoDeLaPresentacion").ToString.Trim
                    .Item(7, .Rows.Count - 1).Value = rowData.Item("ClaveUnidad").ToString.Trim
                    .Item(8, .Rows.Count - 1).Value = rowData.Item("ClaveUnidadNombre")
                    .Item(9, .Rows.Count - 1).Value = rowData.Item("Marca")
                    .Item(gp_Departamento, .Rows.Count - 1).Value = rowData.Item("Departamento")
                    .Item(gp_Familia, .Rows.Count - 1).Value = rowData.Item("Familia")
                    ' The format "###,###,###,##0.00####" shows thousands separators and at least
                    ' two, at most six decimals, e.g. 1234.5 becomes "1,234.50" and 0.1234567
                    ' becomes "0.123457".
                    .Item(gp_Precio, .Rows.Count - 1).Value = Format(rowData.Item("Costo"), "###,###,###,##0.00####")
                    .Item(gp_PrecioMN, .Rows.Count - 1).Value = Format(rowData.Item("CostoMN"), "###,###,###,##0.00####")
                    .Item(gp_Descuento, .Rows.Count - 1).Value = rowData.Item("PorcentajeDescuento")
                    .Item(gp_ImpuestoR, .Rows.Count - 1).Value = Format(rowData.Item("ImpRetUnitario"), "###,###,###,##0.00####")
                    pImportesImp += rowData.Item("ImpRetUnitario")
                    .Item(16, .Rows.Count - 1).Value = Format(rowData.Item("ImpRetUnitarioMN"), "###,###,###,##0.00####")
                    pImportesImpMN += rowData.Item("ImpRetUnitarioMN")
                    .Item(gp_ImpuestoT, .Rows.Count - 1).Value = Format(rowData.Item("ImpTraUnitario"), "###,###,###,##0.00####")
                    pImpuestosT += rowData.Item("ImpTraUnitario")
                    .Item(gp_ImpuestoTMN, .Rows.Count - 1).Value = Format(rowData.Item("ImpTraUnitarioMN"), "###,###,###,##0.00####")
                    pImpuestosTMN += rowData.Item("ImpTraUnitarioMN")
                    .Item(gp_Total, .Rows.Count - 1).Value = Format(rowData.Item("CostoTotal"), "###,###,###,##0.00####")
                    pGranTotal += rowData.Item("CostoTotal")
                    .Item(gp_TotalMN, .Rows.Count - 1).Value = Format(rowData.Item("CostoTotalMN"), "###,###,###,##0.00####")
                    pGranTotalMN += rowData.Item("CostoTotalMN")
                    .Item(gp_PrecioVenta, .Rows.Count - 1).Value = Format(rowData.Item("ValorVentaL0"), "###,###,###,##0.00####")
                    .Item(gp_PrecioVentaMN, .Rows.Count - 1).Value = Format(rowData.Item("ValorVentaMNL0"), "###,###,###,##0.00####")
                    ' The estimated sale total is the unit sale value times the pieces supplied,
                    ' e.g. 12.5 × 4 = 50, shown as "50.00"; the MN column does the same with
                    ' ValorVentaMNL0.
                    .Item(gp_TotalVentaEstimado, .Rows.Count - 1).Value = Format((rowData.Item("ValorVentaL0") * rowData.Item("PiezasSurtidas")), "###,###,###,##0.00####")
                    .Item(gp_TotalVentaEstimadoMN, .Rows.Count - 1).Value = Format((rowData.Item("ValorVentaMNL0") * rowData.Item("PiezasSurtidas")), "###,###,###,##0.00####")
                    .Item(gp_PorcUti, .Rows.Count - 1).Value = Format(rowData.Item("UtilidadVVL0"), "###,###,###,##0.00####")
                    .Item(gp_PorcUtiMN, .Rows.Count - 1).Value = Format(rowData.Item("UtilidadVVMNL0"), "###,###,###,##0.00####")
                    .Item(gp_ClaveSAT, .Rows.Count - 1).Value = rowData.Item("ClaveProdServ")
                    ' Stock is not read from the data, so every loaded row shows 0.
                    .Item(gp_Existencia, .Rows.Count - 1).Value = 0 '***Agosto 2023

                    ' The processed status comes from the first CompraE row, so every product row
                    ' gets the same value, and CompraE must hold at least one row whenever CompraD
                    ' has a row with a numeric key.
                    If Not IsDBNull(dsData.Tables("CompraE").Rows(0).Item("Situacion").ToString) Then
                        .Item(gp_Procesado, .Rows.Count - 1).Value = dsData.Tables("CompraE").Rows(0).Item("Situacion").ToString
                    Else
                        .Item(gp_Procesado, .Rows.Count - 1).Value = ""
                    End If
                End With
            End If
        Next
        ' When the currency text in tbMON equals pMON, the seven non-MN amount columns are hidden
        ' and only their MN counterparts remain; otherwise both sets show. The MN columns
        ' themselves are never toggled here.
        If tbMON.Text = pMON Then
            dgvProductos.Columns.Item(gp_Precio).Visible = False
            dgvProductos.Columns.Item(gp_ImpuestoR).Visible = False
            dgvProductos.Columns.Item(gp_ImpuestoT).Visible = False
            dgvProductos.Columns.Item(gp_Total).Visible = False
            dgvProductos.Columns.Item(gp_PrecioVenta).Visible = False
            dgvProductos.Columns.Item(gp_TotalVentaEstimado).Visible = False
            dgvProductos.Columns.Item(gp_PorcUti).Visible = False
        Else
            dgvProductos.Columns.Item(gp_Precio).Visible = True
            dgvProductos.Columns.Item(gp_ImpuestoR).Visible = True
            dgvProductos.Columns.Item(gp_ImpuestoT).Visible = True
            dgvProductos.Columns.Item(gp_Total).Visible = True
            dgvProductos.Columns.Item(gp_PrecioVenta).Visible = True
            dgvProductos.Columns.Item(gp_TotalVentaEstimado).Visible = True
            dgvProductos.Columns.Item(gp_PorcUti).Visible = True
        End If
        CargandoGrid = False
        ' Columns are sized once, after every row is in and visibility is settled, rather than per
        ' row.
        dgvProductos.AutoResizeColumns()
        dgvProductos.Refresh()
        lblCargandoInformacion.Visible = False
        dgvProductos.Visible = True
    End Sub
    ''' <summary>
    ''' Appends each reader row to ConImpR when TipoDeImpuesto is "R" or to ConImpT when it is "T",
    ''' and skips any other code. The arrays are not cleared first, so a second call adds to what is
    ''' already there. The reader is read to its end but not closed here.
    ''' </summary>
    Private Sub MoverInformacionDeImpuestosAEstructura(ByVal rsData As OleDb.OleDbDataReader)
        While rsData.Read
            If rsData.Item("TipoDeImpuesto").ToString.Trim = "R" Then
                ' A Nothing ClaveImpuesto array marks an empty structure. The first row sizes all
                ' eight parallel arrays to one element, and each later row grows all of them by
                ' one with ReDim Preserve, so three "R" rows leave indices 0 to 2.
                If IsNothing(ConImpR.ClaveImpuesto) Then
                    ReDim ConImpR.Secuencia(0)
                    ReDim ConImpR.Base(0)
                    ReDim ConImpR.Impuesto(0)
                    ReDim ConImpR.TipoFactor(0)
                    ReDim ConImpR.TasaOCuota(0)
                    ReDim ConImpR.Importe(0)
                    ReDim ConImpR.ClaveImpuesto(0)
                    ReDim ConImpR.Porcentaje(0)
                Else
                    ' All eight arrays must grow together so that a single index refers to the
                    ' same tax line in every array.
                    ReDim Preserve ConImpR.Secuencia(UBound(ConImpR.Secuencia) + 1)
                    ReDim Preserve ConImpR.Base(UBound(ConImpR.Base) + 1)
                    ReDim Preserve ConImpR.Impuesto(UBound(ConImpR.Impuesto) + 1)
                    ReDim Preserve ConImpR.TipoFactor(UBound(ConImpR.TipoFactor) + 1)
                    ReDim Preserve ConImpR.TasaOCuota(UBound(ConImpR.TasaOCuota) + 1)
                    ReDim Preserve ConImpR.Importe(UBound(ConImpR.Importe) + 1)
                    ReDim Preserve ConImpR.ClaveImpuesto(UBound(ConImpR.ClaveImpuesto) + 1)
                    ReDim Preserve ConImpR.Porcentaje(UBound(ConImpR.Porcentaje) + 1)
                End If
                ' Each field is written at the new last index; the reader's Tasa column is stored
                ' in TasaOCuota.
                ConImpR.Secuencia(UBound(ConImpR.Secuencia)) = rsData.Item("Secuencia")
                ConImpR.Base(UBound(ConImpR.Base)) = rsData.Item("Base")
                ConImpR.Impuesto(UBound(ConImpR.Impuesto)) = rsData.Item("Impuesto").ToString.Trim
                ConImpR.TipoFactor(UBound(ConImpR.TipoFactor)) = rsData.Item("TipoFactor").ToString.Trim
                ConImpR.TasaOCuota(UBound(ConImpR.TasaOCuota)) = rsData.Item("Tasa")
                ConImpR.Importe(UBound(ConImpR.Importe)) = rsData.Item("Importe")
                ConImpR.ClaveImpuesto(UBound(ConImpR.ClaveImpuesto)) = rsData.Item("ClaveImpuesto").ToString.Trim
                ConImpR.Porcentaje(UBound(ConImpR.Porcentaje)) = rsData.Item("Porcentaje")
            ElseIf rsData.Item("TipoDeImpuesto").ToString.Trim = "T" Then
                ' Same sizing and filling as the withheld branch, applied to ConImpT.
                If IsNothing(ConImpT.ClaveImpuesto) Then
                    ReDim ConImpT.Secuencia(0)
                    ReDim ConImpT.Base(0)
                    ReDim ConImpT.Impuesto(0)
                    ReDim ConImpT.TipoFactor(0)
                    ReDim ConImpT.TasaOCuota(0)
                    ReDim ConImpT.Importe(0)
                    ReDim ConImpT.ClaveImpuesto(0)
                    ReDim ConImpT.Porcentaje(0)
                Else
                    ReDim Preserve ConImpT.Secuencia(UBound(ConImpT.Secuencia) + 1)
                    ReDim Preserve ConImpT.Base(UBound(ConImpT.Base) + 1)
                    ReDim Preserve ConImpT.Impuesto(UBound(ConImpT.Impuesto) + 1)
                    ReDim Preserve ConImpT.TipoFactor(UBound(ConImpT.TipoFactor) + 1)
                    ReDim Preserve ConImpT.TasaOCuota(UBound(ConImpT.TasaOCuota) + 1)
                    ReDim Preserve ConImpT.Importe(UBound(ConImpT.Importe) + 1)
                    ReDim Preserve ConImpT.ClaveImpuesto(UBound(ConImpT.ClaveImpuesto) + 1)
                    ReDim Preserve ConImpT.Porcentaje(UBound(ConImpT.Porcentaje) + 1)
                End If
                ConImpT.Secuencia(UBound(ConImpT.Secuencia)) = rsData.Item("Secuencia")
                ConImpT.Base(UBound(ConImpT.Base)) = rsData.Item("Base")
                ConImpT.Impuesto(UBound(ConImpT.Impuesto)) = rsData.Item("Impuesto").ToString.Trim
                ConImpT.TipoFactor(UBound(ConImpT.TipoFactor)) = rsData.Item("TipoFactor").ToString.Trim
                ConImpT.TasaOCuota(UBound(ConImpT.TasaOCuota)) = rsData.Item("Tasa")
                ConImpT.Importe(UBound(ConImpT.Importe)) = rsData.Item("Importe")
                ConImpT.ClaveImpuesto(UBound(ConImpT.ClaveImpuesto)) = rsData.Item("ClaveImpuesto").ToString.Trim
                ConImpT.Porcentaje(UBound(ConImpT.Porcentaje)) = rsData.Item("Porcentaje")
            End If
        End While
    End Sub

    ''' <summary>
    ''' Both tax grids are cleared first, so with no ImpuestosRyT table, or an empty one, they stay
    ''' empty.
    ''' </summary>
    Private Sub MoverInformacionDeImpuestosAPantalla(ByVal dsCompra As DataSet)
        dgvImpRet.Rows.Clear()
        dgvImpTra.Rows.Clear()
        If Not dsCompra.Tables.Contains("ImpuestosRyT") Then Exit Sub
        If dsCompra.Tables("ImpuestosRyT").Rows.Count > 0 Then
            For Each rowData As DataRow In dsCompra.Tables("ImpuestosRyT").Rows
                ' Rows with a type code other than "R" or "T" appear in neither grid.
                If rowData.Item("TipoDeImpuesto") = "R" Then
                    With dgvImpRet
                        ' New Object(8) adds nine empty cells, and only the first eight are
                        ' filled, with IdCompraD in column 0.
                        .Rows.Add(New Object(8) {})
                        .Item(0, .Rows.Count - 1).Value = rowData.Item("IdCompraD")
                        .Item(1, .Rows.Count - 1).Value = rowData.Item("Base")
                        .Item(2, .Rows.Count - 1).Value = rowData.Item("Impuesto").ToString.Trim
                        .Item(3, .Rows.Count - 1).Value = rowData.Item("Factor").ToString.Trim
                        ' ValorMaximo is stored as trimmed text, while Base, Importe and
                        ' Porcentaje keep their raw values.
                        .Item(4, .Rows.Count - 1).Value = rowData.Item("ValorMaximo").ToString.Trim
                        .Item(5, .Rows.Count - 1).Value = rowData.Item("Importe")
                        .Item(6, .Rows.Count - 1).Value = rowData.Item("ClaveImpuesto").ToString.Trim
                        .Item(7, .Rows.Count - 1).Value = rowData.Item("Porcentaje")
                    End With
                ElseIf rowData.Item("TipoDeImpuesto") = "T" Then
                    With dgvImpTra
                        .Rows.Add(New Object(8) {})
                        .Item(0, .Rows.Count - 1).Value = rowData.Item("IdCompraD")
                        .Item(1, .Rows.Count - 1).Value = rowData.Item("Base")
                        .Item(2, .Rows.Count - 1).Value = rowData.Item("Impuesto").ToString.Trim
                        .Item(3, .Rows.Count - 1).Value = rowData.Item("Factor").ToString.Trim
                        .Item(4, .Rows.Count - 1).Value = rowData.Item("ValorMaximo").ToString.Trim
                        .Item(5, .Rows.Count - 1).Value = rowData.Item("Importe")
                        .Item(6, .Rows.Count - 1).Value = rowData.Item("ClaveImpuesto").ToString.Trim
                        .Item(7, .Rows.Count - 1).Value = rowData.Item("Porcentaje")
                    End With
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the ten totals boxes as one group; the MN boxes written by
    ''' SumarizaDetalleDeProductos are not part of this set.
    ''' </summary>
    Private Sub MostrarTotalesME(Mostrar As Boolean)
        tbSubTotal.Visible = Mostrar
        tbDescuento.Visible = Mostrar
        tbTotalImpRet.Visible = Mostrar
        tbTotalImpTra.Visible = Mostrar
        tbFlete.Visible = Mostrar
        tbTotalCompra.Visible = Mostrar
        tbAnticipo.Visible = Mostrar
        tbACredito.Visible = Mostrar
        tbTotalPagado.Visible = Mostrar
        tbSaldo.Visible = Mostrar
    End Sub
    ''' <summary>
    ''' Lets through only characters Char.IsDigit accepts and backspace; anything else, including a
    ''' decimal point or minus sign, is suppressed through Handled and answered with a system beep.
    ''' It has no Handles clause, so it acts only on controls it is attached to with AddHandler.
    ''' </summary>
    Private Sub OnlyNumbers_KeyPress(ByVal sender As System.Object, _
              ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            System.Media.SystemSounds.Beep.Play()
        End If
    End Sub

    '**March 2024
    Public Sub SumarizaDetalleDeProductos(ByVal Grid As DataGridView)
        ' Each row's pieces (column 2), withheld tax, transferred tax and total are read from the
        ' grid's formatted text, and a cell that is not numeric counts as 0. The MN amounts are
        ' not read from the MN columns but recomputed as the row value times the exchange rate.
        Dim pPiezasSurtidas As Decimal = 0
        Dim pTotalImpRet As Decimal = 0
        Dim pTotalImpTra As Decimal = 0
        Dim pTotalCompra As Decimal = 0
        Dim pTotalImpRetMN As Decimal = 0
        Dim pTotalImpTraMN As Decimal = 0
        Dim pTotalCompraMN As Decimal = 0
        Dim iRow As Integer = 0
        ' The factor defaults to 1, so with an empty or non-numeric exchange rate the MN totals
        ' equal the original-currency totals.
        Dim pFactor As Decimal = 1
        If IsNumeric(tbTipoCambio.Text) Then
            Decimal.TryParse(tbTipoCambio.Text, pFactor)
        End If
        Dim pPiezas, pImpuestoR, pImpuestoT, pTotal, pImpuestoRMN, pImpuestoTMN, pTotalMN As Decimal
        For iRow = 0 To Grid.Rows.Count - 1
            ' Every per-row value is reset to 0, so a blank cell never carries over the previous
            ' row's number.
            pPiezas = 0 : pImpuestoR = 0 : pImpuestoT = 0 : pTotal = 0 : pImpuestoRMN = 0 : pImpuestoTMN = 0 : pTotalMN = 0
            ' Format on load and CDec here both follow the current culture, so "1,234.50" reads
            ' back as 1234.5 under a culture that uses those separators.
            If IsNumeric(Grid.Item(2, iRow).Value) Then pPiezas = CDec(Grid.Item(2, iRow).Value)
            If IsNumeric(Grid.Item(gp_ImpuestoR, iRow).Value) Then pImpuestoR = CDec(Grid.Item(gp_ImpuestoR, iRow).Value)
            If IsNumeric(Grid.Item(gp_ImpuestoT, iRow).Value) Then pImpuestoT = CDec(Grid.Item(gp_ImpuestoT, iRow).Value)
            If IsNumeric(Grid.Item(gp_Total, iRow).Value) Then pTotal = CDec(Grid.Item(gp_Total, iRow).Value)

            ' Example: with an exchange rate of 20, a row total of 116 gives 2320 in MN.
            pImpuestoRMN = pImpuestoR * pFactor
            pImpuestoTMN = pImpuestoT * pFactor
            pTotalMN = pTotal * pFactor

            pPiezasSurtidas += pPiezas
            pTotalImpRet = CDec(pTotalImpRet + CDec(pImpuestoR))
            pTotalImpTra = CDec(pTotalImpTra + CDec(pImpuestoT))
            pTotalCompra = CDec(pTotalCompra + CDec(pTotal))

            pTotalImpRetMN = CDec(pTotalImpRetMN + pImpuestoRMN)
            pTotalImpTraMN = CDec(pTotalImpTraMN + pImpuestoTMN)
            pTotalCompraMN = CDec(pTotalCompraMN + pTotalMN)
        Next
        ' Pieces are shown with three decimals; the money boxes show two.
        tbPiezasSurtidas.Text = Format(pPiezasSurtidas, "###,###,###,##0.000")
        tbTotalImpRet.Text = Format(pTotalImpRet, "###,###,###,##0.00")
        tbTotalImpTra.Text = Format(pTotalImpTra, "###,###,###,##0.00")
        ' The subtotal is the total less both taxes, e.g. a total of 116 with 16 transferred and 0
        ' withheld gives 100.00; at a rate of 20 the MN subtotal is 2000.00.
        tbSubTotal.Text = Format((pTotalCompra - (pTotalImpTra + pTotalImpRet)), "###,###,###,##0.00")

        tbTotalImpRetMN.Text = Format(pTotalImpRetMN, "###,###,###,##0.00")
        tbTotalImpTraMN.Text = Format(pTotalImpTraMN, "###,###,###,##0.00")
        tbSubTotalMN.Text = Format((pTotalCompraMN - (pTotalImpTraMN + pTotalImpRetMN)), "###,###,###,##0.00")
        ' CalcularTotalCompra is called only after every subtotal box above has been written.
        CalcularTotalCompra()
    End Sub
    ''' <summary>
    ''' Counts the rows of dgvImpuestosR whose first cell converts to True, adding 1 per row rather
    ''' than any amount, so 3 such rows out of 5 put "3" in tbTotImpRet and an empty grid gives "0".
    ''' </summary>
    Private Sub SumarizaImpuestosRetenidos()
        Dim pImpRet As Decimal = 0
        For iRow As Integer = 0 To dgvImpuestosR.Rows.Count - 1
            ' The cell value is converted to Boolean by late binding, so a Nothing value counts as
            ' False.
            If dgvImpuestosR.Rows(iRow).Cells(0).Value Then
                pImpRet = CDec(pImpRet + 1)
            End If
        Next
        tbTotImpRet.Text = pImpRet
    End Sub

#End Region
#End Region
End Class
