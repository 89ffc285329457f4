' Lets the user re-edit one purchase line. ModificaProducto reads the line's id and the document's
' currency settings, then opens frmCapturarProducto modally for that line. If the dialog leaves
' Salir as "A", it rewrites the row's cells and appends tax records keyed by that id to
' WithholdingTaxGrid and TransferredTaxGrid, checking and showing the matching rows of
' dgvImpuestosR and dgvImpuestosT. MostrarImpuestosDelProducto walks the same stored records for
' an id and re-checks the selector rows, matching with the inverse of the column mapping
' ModificaProducto writes. The gp_ constants are dgvProductos column indexes.
Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    'Grid de Productos
    Private Const gp_PrecioMN As Integer = 10
    Private Const gp_Descuento As Integer = 11
    Private Const gp_TotalMN As Integer = 17
    Private Const gp_ClaveSAT As Integer = 18

    ''' <summary>
    ''' Renglon is an index into dgvProductos.Rows. Column 0 of that row holds the line id, which
    ''' keys every tax record written for the line.
    ''' </summary>
    Private Sub ModificaProducto(Renglon As Integer)

        Dim pFactura As String = ""
        Dim pTipoCambio As Decimal = 0D
        Dim pMoneda As String = Nothing
        Dim pTipoMoneda As String = Nothing
        Dim pId As Integer = 0
        Dim Impuestos(,) As Object = Nothing
        Dim ImpuestosT(,) As Object = Nothing

        ' A non-numeric or empty id leaves pId at 0, so the tax records gathered below and the
        ' records appended later use id 0.
        If IsNumeric(dgvProductos(0, Renglon).Value) Then
            pId = dgvProductos(0, Renglon).Value
        End If

        If cmbTipoDeDocumento.SelectedValue = "F" Then
            pFactura = "F"
        End If

        ' Non-numeric text leaves the exchange rate at 0 rather than raising an error.
        If IsNumeric(tbTipoCambio.Text) Then
            pTipoCambio = tbTipoCambio.Text
        End If

        ' With the national-currency box checked, the currency name comes from tbMonedaNacional.
        ' Otherwise both values come from cmbMoneda, and stay Nothing when no item is selected.
        If chbMonedaNacional.Checked = True Then
            pMoneda = tbMonedaNacional.Text
            pTipoMoneda = "Peso Mexicano"
        Else
            If cmbMoneda.SelectedIndex >= 0 Then pMoneda = cmbMoneda.Text.Trim
            If cmbMoneda.SelectedIndex >= 0 Then pTipoMoneda = cmbMoneda.SelectedValue
        End If

        ' Stored records for this line are copied into an 8-by-n array laid out (field, record).
        ' ReDim Preserve can only grow the last dimension, so records must be the second index.
        For Each Reg As DataGridViewRow In WithholdingTaxGrid.Rows
            If WithholdingTaxGrid(0, Reg.Index).Value = pId Then
                If IsNothing(Impuestos) Then
                    ReDim Impuestos(7, 0)
                Else
                    ReDim Preserve Impuestos(UBound(Impuestos, 1), UBound(Impuestos, 2) + 1)
                End If
                Impuestos(0, UBound(Impuestos, 2)) = WithholdingTaxGrid(0, Reg.Index).Value
                Impuestos(1, UBound(Impuestos, 2)) = WithholdingTaxGrid(1, Reg.Index).Value
                Impuestos(2, UBound(Impuestos, 2)) = WithholdingTaxGrid(2, Reg.Index).Value
                Impuestos(3, UBound(Impuestos, 2)) = WithholdingTaxGrid(3, Reg.Index).Value
                Impuestos(4, UBound(Impuestos, 2)) = WithholdingTaxGrid(4, Reg.Index).Value
                Impuestos(5, UBound(Impuestos, 2)) = WithholdingTaxGrid(5, Reg.Index).Value
                Impuestos(6, UBound(Impuestos, 2)) = WithholdingTaxGrid(6, Reg.Index).Value
                Impuestos(7, UBound(Impuestos, 2)) = WithholdingTaxGrid(7, Reg.Index).Value
            End If
        Next


        ' Same gathering as above, for the transferred-tax records.
        For Each Reg As DataGridViewRow In TransferredTaxGrid.Rows
            If TransferredTaxGrid(0, Reg.Index).Value = pId Then
                If IsNothing(ImpuestosT) Then
                    ReDim ImpuestosT(7, 0)
                Else
                    ReDim Preserve ImpuestosT(UBound(ImpuestosT, 1), UBound(ImpuestosT, 2) + 1)
                End If
                ImpuestosT(0, UBound(ImpuestosT, 2)) = TransferredTaxGrid(0, Reg.Index).Value
                ImpuestosT(1, UBound(ImpuestosT, 2)) = TransferredTaxGrid(1, Reg.Index).Value
                ImpuestosT(2, UBound(ImpuestosT, 2)) = TransferredTaxGrid(2, Reg.Index).Value
                ImpuestosT(3, UBound(ImpuestosT, 2)) = TransferredTaxGrid(3, Reg.Index).Value
                ImpuestosT(4, UBound(ImpuestosT, 2)) = TransferredTaxGrid(4, Reg.Index).Value
                ImpuestosT(5, UBound(ImpuestosT, 2)) = TransferredTaxGrid(5, Reg.Index).Value
                ImpuestosT(6, UBound(ImpuestosT, 2)) = TransferredTaxGrid(6, Reg.Index).Value
                ImpuestosT(7, UBound(ImpuestosT, 2)) = TransferredTaxGrid(7, Reg.Index).Value
            End If
        Next

        ' The edited row stays light green whether or not the dialog is accepted.
        dgvProductos.Rows(Renglon).DefaultCellStyle.BackColor = System.Drawing.Color.LightGreen

        Dim Factura As String = cmbTipoDeDocumento.SelectedValue

        Dim ffrmProd As New frmCapturarProducto

        ffrmProd.Text = IIf(Factura = "F", "Captura de productos [Factura]", "Captura de productos [Remision/Nota/Inventario/Traspaso]")

        ' Every setting is assigned before InicializarControl is called. Producto is cleared only
        ' after that call. IdCompraD passes the line id into the dialog.
        ffrmProd.UcProducto1.ProcesoDeOperacion = 3
        ffrmProd.UcProducto1.SRV = pServidor
        ffrmProd.UcProducto1.BDD = pBaseDeDatos
        ffrmProd.UcProducto1.AlmacenCompra = pAlmacenCompra
        ffrmProd.UcProducto1.IdCompraE = pIdCompraE
        ffrmProd.UcProducto1.Moneda = pMoneda
        ffrmProd.UcProducto1.TipoDeCambio = pTipoCambio
        ffrmProd.UcProducto1.TipoMoneda = pTipoMoneda
        ffrmProd.UcProducto1.DGyCP = pDGyCP
        ffrmProd.UcProducto1.FormaDeIngreso = "C"
        ffrmProd.UcProducto1.NombreDeUsuario = pNombreDeUsuario
        ffrmProd.UcProducto1.IdCompraD = pId
        ffrmProd.UcProducto1.InicializarControl()
        ffrmProd.UcProducto1.Producto = ""

        ffrmProd.StartPosition = FormStartPosition.CenterScreen
        ffrmProd.WindowState = FormWindowState.Normal

        ' ShowDialog blocks until the dialog closes. Only a Salir value of "A" leads to the
        ' rewrite below; any other value leaves dgvProductos and both tax grids as they were.
        ffrmProd.ShowDialog(Me)

        If ffrmProd.UcProducto1.Salir = "A" Then

            Dim pCantidad As Decimal = 0D
            Dim pPrecioU As Decimal = 0D
            Dim pImporteP As Decimal = 0D
            Dim pImporteMN As Decimal = 0D
            Dim pPrecioUnitarioMN As Decimal = 0D

            ' CargandoGrid stays True while cells and tax rows are written. It is reset before
            ' SumarizaDetalleDeProductos runs.
            CargandoGrid = True

            pCantidad = ffrmProd.UcProducto1.Cantidad
            dgvProductos(2, Renglon).Value = pCantidad  'Cantidad
            dgvProductos(3, Renglon).Value = ffrmProd.UcProducto1.Producto       'Producto
            dgvProductos(4, Renglon).Value = ffrmProd.UcProducto1.Descripcion       'Descripcion
            dgvProductos(5, Renglon).Value = ffrmProd.UcProducto1.Presentacion       'Presentacion
            dgvProductos(6, Renglon).Value = ffrmProd.UcProducto1.Contenido       'Contenido
            dgvProductos(7, Renglon).Value = ffrmProd.UcProducto1.ClaveMedida       'Clave de medida
            dgvProductos(8, Renglon).Value = ffrmProd.UcProducto1.Unidad       'Unidad

            pPrecioU = ffrmProd.UcProducto1.PrecioUnitario
            ' The format groups thousands and always shows two decimals. For example, 1234.5
            ' becomes "1,234.50" and 0 becomes "0.00".
            dgvProductos(9, Renglon).Value = Format(pPrecioU, "###,###,###,##0.00")      'P.U.

            pPrecioUnitarioMN = ffrmProd.UcProducto1.PrecioUnitarioMN
            dgvProductos(gp_PrecioMN, Renglon).Value = Format(pPrecioUnitarioMN, "###,###,###,##0.00")  'P.U. M.N.
            dgvProductos(gp_Descuento, Renglon).Value = ffrmProd.UcProducto1.DescuentoUnitario

            ' The arrays returned by the dialog replace the ones gathered above. They are read
            ' with the same (field, record) layout: field 5 is a value and field 7 is a key.
            Impuestos = ffrmProd.UcProducto1.ImpRet
            ImpuestosT = ffrmProd.UcProducto1.ImpTra

            ' Line amounts are quantity times unit price. For example, 3 units at 12.50 give 37.50
            ' in the document currency, and 3 at 250.00 MN give 750.00 in national currency.
            pImporteP = pCantidad * pPrecioU
            dgvProductos(16, Renglon).Value = Format(pImporteP, "###,###,###,##0.00")    'Importe p.
            pImporteMN = pCantidad * pPrecioUnitarioMN
            dgvProductos(gp_TotalMN, Renglon).Value = Format(pImporteMN, "###,###,###,##0.00")   'Importe M.N.
            dgvProductos(gp_ClaveSAT, Renglon).Value = ffrmProd.UcProducto1.ClaveSAT

            LimpiarGridsDeImpuestos()

            ' For each returned record, any dgvImpuestosR row whose column 2 equals the record's
            ' key is checked, shown and given the record's value. One WithholdingTaxGrid row is
            ' then appended per match, so duplicate keys in the selector add duplicate records. An
            ' unchecked row that does not match is hidden. A row checked by an earlier record
            ' stays visible.
            If Not IsNothing(Impuestos) Then
                For I = 0 To UBound(Impuestos, 2)
                    For Each RegTR As DataGridViewRow In dgvImpuestosR.Rows
                        If RegTR.Cells(2).Value = Impuestos(7, I) Then
                            RegTR.Cells(0).Value = True
                            ' gp_Descuento is used here as a column index (11) of the tax selector
                            ' grid, not of dgvProductos.
                            RegTR.Cells(gp_Descuento).Value = Impuestos(5, I)
                            dgvImpuestosR.Rows(RegTR.Index).Visible = True

                            Dim RegistroRet(7) As Object

                            ' An empty 8-element array adds a row of 8 blank cells. The row is
                            ' then filled by addressing the last row index.
                            WithholdingTaxGrid.Rows.Add(RegistroRet)
                            WithholdingTaxGrid(0, WithholdingTaxGrid.Rows.Count - 1).Value = pId
                            WithholdingTaxGrid(1, WithholdingTaxGrid.Rows.Count - 1).Value = Format(pImporteP, "###,###,###,##0.00")
                            ' Stored columns 2, 3, 4 and 6 take selector columns 1, 7, 6 and 3.
                            ' MostrarImpuestosDelProducto relies on this mapping to find the
                            ' selector row again.
                            WithholdingTaxGrid(2, WithholdingTaxGrid.Rows.Count - 1).Value = RegTR.Cells(1).Value
                            WithholdingTaxGrid(3, WithholdingTaxGrid.Rows.Count - 1).Value = RegTR.Cells(7).Value
                            WithholdingTaxGrid(4, WithholdingTaxGrid.Rows.Count - 1).Value = RegTR.Cells(6).Value
                            WithholdingTaxGrid(5, WithholdingTaxGrid.Rows.Count - 1).Value = Impuestos(5, I)
                            WithholdingTaxGrid(6, WithholdingTaxGrid.Rows.Count - 1).Value = RegTR.Cells(3).Value
                            WithholdingTaxGrid(7, WithholdingTaxGrid.Rows.Count - 1).Value = Impuestos(7, I)

                        Else
                            If RegTR.Cells(0).Value = False Then
                                dgvImpuestosR.Rows(RegTR.Index).Visible = False
                            End If
                        End If
                    Next
                Next
            Else
                ' When the dialog returns no withholding taxes, the selector grid loses all its
                ' rows, not just its checks.
                dgvImpuestosR.Rows.Clear()
            End If

            ' Same matching and appending as the withholding block, against dgvImpuestosT and
            ' TransferredTaxGrid.
            If Not IsNothing(ImpuestosT) Then
                For I = 0 To UBound(ImpuestosT, 2)
                    For Each RegTT As DataGridViewRow In dgvImpuestosT.Rows
                        If RegTT.Cells(2).Value = ImpuestosT(7, I) Then
                            RegTT.Cells(0).Value = True
                            RegTT.Cells(gp_Descuento).Value = ImpuestosT(5, I)
                            dgvImpuestosT.Rows(RegTT.Index).Visible = True
                            Dim RegistroTra(7) As Object

                            TransferredTaxGrid.Rows.Add(RegistroTra)
                            TransferredTaxGrid(0, TransferredTaxGrid.Rows.Count - 1).Value = pId
                            TransferredTaxGrid(1, TransferredTaxGrid.Rows.Count - 1).Value = Format(pImporteP, "###,###,###,##0.00")
                            TransferredTaxGrid(2, TransferredTaxGrid.Rows.Count - 1).Value = RegTT.Cells(1).Value
                            TransferredTaxGrid(3, TransferredTaxGrid.Rows.Count - 1).Value = RegTT.Cells(7).Value
                            TransferredTaxGrid(4, TransferredTaxGrid.Rows.Count - 1).Value = RegTT.Cells(6).Value
                            TransferredTaxGrid(5, TransferredTaxGrid.Rows.Count - 1).Value = ImpuestosT(5, I)
                            TransferredTaxGrid(6, TransferredTaxGrid.Rows.Count - 1).Value = RegTT.Cells(3).Value
                            TransferredTaxGrid(7, TransferredTaxGrid.Rows.Count - 1).Value = ImpuestosT(7, I)

                        Else
                            If RegTT.Cells(0).Value = False Then
                                dgvImpuestosT.Rows(RegTT.Index).Visible = False
                            End If
                        End If
                    Next
                Next
            Else
                dgvImpuestosT.Rows.Clear()
            End If

            CargandoGrid = False

            dgvProductos.AutoResizeColumns()
            ' Totals are recomputed from the grid only after CargandoGrid is back to False.
            SumarizaDetalleDeProductos(dgvProductos)

            ' Afterwards the view scrolls to and selects the last row, not the edited one.
            dgvProductos.FirstDisplayedScrollingRowIndex = dgvProductos.Rows.Count - 1
            dgvProductos.ClearSelection()
            dgvProductos.CurrentRow.Selected = False
            dgvProductos.Rows(dgvProductos.Rows.Count - 1).Selected = True

        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        ffrmProd.Dispose()
        ffrmProd = Nothing

        btnAgregarProducto.Focus()

    End Sub

    ''' <summary>
    ''' Re-checks the selector rows for the tax records of line IdCompraD. Rows are not unchecked or
    ''' hidden here; that is left to whatever state the selector grids already hold.
    ''' </summary>
    Private Sub MostrarImpuestosDelProducto(ByVal IdCompraD As Integer)

        If WithholdingTaxGrid.Rows.Count > 0 Then
            For Each RegPRet As DataGridViewRow In WithholdingTaxGrid.Rows
                ' A selector row matches a stored record when three columns agree: selector 3 with
                ' stored 6, selector 7 with stored 3, and selector 6 with stored 4. This is the
                ' reverse of how ModificaProducto fills those stored columns.
                If RegPRet.Cells(0).Value = IdCompraD Then
                    For Each RegTR As DataGridViewRow In dgvImpuestosR.Rows
                        If RegTR.Cells(3).Value = RegPRet.Cells(6).Value And
                            RegTR.Cells(7).Value = RegPRet.Cells(3).Value And
                            RegTR.Cells(6).Value = RegPRet.Cells(4).Value Then

                            RegTR.Cells(0).Value = True
                            RegTR.Cells(gp_Descuento).Value = RegPRet.Cells(5).Value
                            ' The stored key in column 7 is overwritten with the selector's column
                            ' 2. Later matching in ModificaProducto, which compares column 2 with
                            ' field 7, then lines up with the current selector rows.
                            RegPRet.Cells(7).Value = RegTR.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            ' An empty record grid clears the selector rows. Records existing only for other ids
            ' leave the selector untouched.
            dgvImpuestosR.Rows.Clear()
        End If


        If TransferredTaxGrid.Rows.Count > 0 Then
            For Each RegPTra As DataGridViewRow In TransferredTaxGrid.Rows
                If RegPTra.Cells(0).Value = IdCompraD Then
                    For Each RegTT As DataGridViewRow In dgvImpuestosT.Rows
                        If RegTT.Cells(3).Value = RegPTra.Cells(6).Value And
                            RegTT.Cells(7).Value = RegPTra.Cells(3).Value And
                            RegTT.Cells(6).Value = RegPTra.Cells(4).Value Then

                            RegTT.Cells(0).Value = True
                            RegTT.Cells(gp_Descuento).Value = RegPTra.Cells(5).Value
                            RegPTra.Cells(7).Value = RegTT.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            dgvImpuestosT.Rows.Clear()
        End If

        ' Both selector grids are repainted after their checked cells have been changed in code.
        dgvImpuestosR.Refresh()
        dgvImpuestosT.Refresh()

    End Sub

End Class
