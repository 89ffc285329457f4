' Lets the user edit one product line of a purchase and then shows that line's taxes and the
' purchase header. ModificaProducto reads the line's IdCompraD from column 0 of dgvProductos and
' opens frmCapturarProducto in modification mode. If the dialog is accepted, it writes the edited
' values back to the row, recomputes the row's totals and rebuilds that line's withheld
' (dgvImpRet) and transferred (dgvImpTra) tax detail rows. It also marks the matching rows in the
' tax grids dgvImpuestosR and dgvImpuestosT. MostrarImpuestosDelProducto reads those same detail
' grids, keyed by IdCompraD in column 0, to check the matching tax rows again.
' MoverCompraALaPantalla copies the first row of a CompraE table into the header controls.
Partial Public Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Renglon is a row index into dgvProductos; the line key IdCompraD stays 0 when column 0 of
    ''' that row is not numeric.
    ''' </summary>
    Private Sub ModificaProducto(Renglon As Integer)
        Dim Factura As String
        Factura = ""
        Dim TipoDeCambio As Decimal
        Dim Moneda, TipoDeMoneda As String
        Dim Producto As String
        TipoDeCambio = 0
        Moneda = Nothing
        TipoDeMoneda = Nothing

        Dim IdCompraD As Integer
        Dim Cantidad As Decimal
        Dim PrecioUnitario As Decimal
        Dim CantidadMN As Decimal
        Dim TotalMN As Decimal
        Dim ImpRet(,) As Object
        Dim ImpTra(,) As Object

        Dim mWrk As Integer
        Dim SubTotal As Decimal

        IdCompraD = 0
        If IsNumeric(dgvProductos.Item(0, Renglon).Value) Then
            IdCompraD = dgvProductos.Item(0, Renglon).Value
        End If

        ' Each detail row whose column 0 equals IdCompraD adds one slot to the second dimension of
        ' ImpRet, and the first dimension holds its eight fields; only the last dimension may grow
        ' under ReDim Preserve, which is why fields come first. With no match ImpRet stays
        ' Nothing.
        For Each row As DataGridViewRow In dgvImpRet.Rows
            If dgvImpRet.Item(0, row.Index).Value = IdCompraD Then
                If IsNothing(ImpRet) Then
                    ReDim ImpRet(7, 0)
                Else
                    ReDim Preserve ImpRet(7, UBound(ImpRet, 2) + 1)
                End If
                ImpRet(0, UBound(ImpRet, 2)) = dgvImpRet.Item(0, dgvImpRet.Rows.Count - 1).Value
                ImpRet(1, UBound(ImpRet, 2)) = dgvImpRet.Item(1, dgvImpRet.Rows.Count - 1).Value
                ImpRet(2, UBound(ImpRet, 2)) = dgvImpRet.Item(2, dgvImpRet.Rows.Count - 1).Value
                ImpRet(3, UBound(ImpRet, 2)) = dgvImpRet.Item(3, dgvImpRet.Rows.Count - 1).Value
                ImpRet(4, UBound(ImpRet, 2)) = dgvImpRet.Item(4, dgvImpRet.Rows.Count - 1).Value
                ImpRet(5, UBound(ImpRet, 2)) = dgvImpRet.Item(5, dgvImpRet.Rows.Count - 1).Value
                ImpRet(6, UBound(ImpRet, 2)) = dgvImpRet.Item(6, dgvImpRet.Rows.Count - 1).Value
                ImpRet(7, UBound(ImpRet, 2)) = dgvImpRet.Item(7, dgvImpRet.Rows.Count - 1).Value
            End If
        Next

        ' Same collection for transferred taxes, growing ImpTra one slot per matching dgvImpTra
        ' row.
        For Each row As DataGridViewRow In dgvImpTra.Rows
            If dgvImpTra.Item(0, row.Index).Value = IdCompraD Then
                If IsNothing(ImpTra) Then
                    ReDim ImpTra(7, 0)
                Else
                    ReDim Preserve ImpTra(7, UBound(ImpTra, 2) + 1)
                End If
                ImpTra(0, UBound(ImpTra, 2)) = dgvImpTra.Item(0, dgvImpTra.Rows.Count - 1).Value
                ImpTra(1, UBound(ImpTra, 2)) = dgvImpTra.Item(1, dgvImpTra.Rows.Count - 1).Value
                ImpTra(2, UBound(ImpTra, 2)) = dgvImpTra.Item(2, dgvImpTra.Rows.Count - 1).Value
                ImpTra(3, UBound(ImpTra, 2)) = dgvImpTra.Item(3, dgvImpTra.Rows.Count - 1).Value
                ImpTra(4, UBound(ImpTra, 2)) = dgvImpTra.Item(4, dgvImpTra.Rows.Count - 1).Value
                ImpTra(5, UBound(ImpTra, 2)) = dgvImpTra.Item(5, dgvImpTra.Rows.Count - 1).Value
                ImpTra(6, UBound(ImpTra, 2)) = dgvImpTra.Item(6, dgvImpTra.Rows.Count - 1).Value
                ImpTra(7, UBound(ImpTra, 2)) = dgvImpTra.Item(7, dgvImpTra.Rows.Count - 1).Value
            End If
        Next

        ' The green background is set before the dialog opens and is not reset here, so it stays
        ' even if the edit is cancelled.
        dgvProductos.Rows(Renglon).DefaultCellStyle.BackColor = Color.LightGreen

        Dim frmImpuesto As New frmCapturarProducto
        frmImpuesto.Text = IIf(Factura = "F", "Captura de productos [Factura]", "Captura de productos [Remision/Nota/Inventario/Traspaso]")
        frmImpuesto.UcProducto1.ProcesoDeOperacion = 3 ' 1. Alta. 3. Modificacion
        frmImpuesto.UcProducto1.SRV = pServidor
        frmImpuesto.UcProducto1.BDD = pBaseDeDatos
        frmImpuesto.UcProducto1.AlmacenCompra = pALMCompra
        frmImpuesto.UcProducto1.IdCompraE = pIdCompraE
        frmImpuesto.UcProducto1.Moneda = Moneda
        frmImpuesto.UcProducto1.TipoDeCambio = TipoDeCambio
        frmImpuesto.UcProducto1.TipoMoneda = TipoDeMoneda
        frmImpuesto.UcProducto1.DGyCP = mdlDefinicionesGlobales.pDGyCP
        frmImpuesto.UcProducto1.FormaDeIngreso = "S"
        frmImpuesto.UcProducto1.NombreDeUsuario = pNombreDeUsuario
        frmImpuesto.UcProducto1.IdCompraD = IdCompraD
        frmImpuesto.UcProducto1.InicializarControl()
        frmImpuesto.UcProducto1.Producto = ""
        frmImpuesto.StartPosition = FormStartPosition.CenterScreen
        frmImpuesto.WindowState = FormWindowState.Normal
        ' ShowDialog blocks until the form closes; everything after it reads the values left in
        ' UcProducto1.
        frmImpuesto.ShowDialog(Me)
        ' Only a Salir value of "A" writes anything back; any other value leaves the row's cells
        ' and the tax grids untouched.
        If (frmImpuesto.UcProducto1.Salir = "A") Then
            Cantidad = Nothing
            Dim CC(21)
            SubTotal = Nothing
            TotalMN = Nothing
            PrecioUnitario = Nothing
            CantidadMN = Nothing
            ' CargandoGrid stays True while cells are rewritten and is set back to False before
            ' the totals are summarized.
            CargandoGrid = True
            Cantidad = frmImpuesto.UcProducto1.Cantidad

            dgvProductos.Item(2, Renglon).Value = Cantidad
            dgvProductos.Item(3, Renglon).Value = frmImpuesto.UcProducto1.Producto
            dgvProductos.Item(4, Renglon).Value = frmImpuesto.UcProducto1.Descripcion
            dgvProductos.Item(5, Renglon).Value = frmImpuesto.UcProducto1.Presentacion
            dgvProductos.Item(6, Renglon).Value = frmImpuesto.UcProducto1.Contenido
            dgvProductos.Item(7, Renglon).Value = frmImpuesto.UcProducto1.ClaveMedida
            dgvProductos.Item(8, Renglon).Value = frmImpuesto.UcProducto1.Unidad
            PrecioUnitario = frmImpuesto.UcProducto1.PrecioUnitario
            ' The grid stores formatted text, so 1234.5 becomes "1,234.50" with thousands
            ' separators and two decimals.
            dgvProductos.Item(9, Renglon).Value = Format(PrecioUnitario, "###,###,###,##0.00")
            CantidadMN = frmImpuesto.UcProducto1.PrecioUnitarioMN
            dgvProductos.Item(gp_PrecioMN, Renglon).Value = Format(CantidadMN, "###,###,###,##0.00")
            dgvProductos.Item(gp_Descuento, Renglon).Value = frmImpuesto.UcProducto1.DescuentoUnitario

            ImpRet = frmImpuesto.UcProducto1.ImpRet
            ImpTra = frmImpuesto.UcProducto1.ImpTra

            ' Subtotal in the line's own currency, e.g. 3 × 12.50 = 37.50; the unit discount
            ' written to the row is not applied here.
            SubTotal = Cantidad * PrecioUnitario
            dgvProductos.Item(16, Renglon).Value = Format(SubTotal, "###,###,###,##0.00")

            ' Same quantity times the MN unit price, e.g. 3 × 250.00 = 750.00.
            TotalMN = Cantidad * CantidadMN

            dgvProductos.Item(gp_TotalMN, Renglon).Value = Format(TotalMN, "###,###,###,##0.00")
            dgvProductos.Item(gp_ClaveSAT, Renglon).Value = frmImpuesto.UcProducto1.ClaveSAT

            ' Clearing happens first so the tax detail rows for this line can be re-added below
            ' from the dialog's arrays.
            LimpiarGridsDeImpuestos()
            ' Each tax returned by the dialog is matched against dgvImpuestosR by comparing its
            ' field 7 with column 2. A matching row is checked, receives the discount from field 5
            ' and is shown, and one dgvImpRet row is appended for it. Unchecked rows that do not
            ' match are hidden, though a later tax may show them again. With no taxes the whole
            ' grid is emptied.
            If Not IsNothing(ImpRet) Then
                For mWrk = 0 To UBound(ImpRet, 2)
                    For Each row As DataGridViewRow In dgvImpuestosR.Rows
                        If row.Cells(2).Value = ImpRet(7, mWrk) Then
                            row.Cells(0).Value = True
                            row.Cells(gp_Descuento).Value = ImpRet(5, mWrk)
                            dgvImpuestosR.Rows(row.Index).Visible = True
                            ' An eight-element array of Nothing makes Rows.Add create a row with
                            ' eight empty cells, which are then filled through the last row index.
                            Dim oRow1(7) As Object
                            dgvImpRet.Rows.Add(oRow1)
                            dgvImpRet.Item(0, dgvImpRet.Rows.Count - 1).Value = IdCompraD
                            ' The detail row stores the formatted subtotal as its base, the
                            ' IdCompraD key, catalog columns 1, 7, 6 and 3, and the dialog's
                            ' fields 5 and 7; MostrarImpuestosDelProducto later matches on the
                            ' columns copied from catalog columns 3, 7 and 6.
                            dgvImpRet.Item(1, dgvImpRet.Rows.Count - 1).Value = Format(SubTotal, "###,###,###,##0.00")
                            dgvImpRet.Item(2, dgvImpRet.Rows.Count - 1).Value = row.Cells(1).Value
                            dgvImpRet.Item(3, dgvImpRet.Rows.Count - 1).Value = row.Cells(7).Value
                            dgvImpRet.Item(4, dgvImpRet.Rows.Count - 1).Value = row.Cells(6).Value
                            dgvImpRet.Item(5, dgvImpRet.Rows.Count - 1).Value = ImpRet(5, mWrk)
                            dgvImpRet.Item(6, dgvImpRet.Rows.Count - 1).Value = row.Cells(3).Value
                            dgvImpRet.Item(7, dgvImpRet.Rows.Count - 1).Value = ImpRet(7, mWrk)
                        ElseIf row.Cells(0).Value = False Then
                            dgvImpuestosR.Rows(row.Index).Visible = False
                        End If
                    Next
                Next
            Else
                dgvImpuestosR.Rows.Clear()
            End If

            ' Same rebuild for transferred taxes, using dgvImpuestosT as the catalog and dgvImpTra
            ' as the detail grid.
            If Not IsNothing(ImpTra) Then
                For mWrk = 0 To UBound(ImpTra, 2)
                    For Each row As DataGridViewRow In dgvImpuestosT.Rows
                        If row.Cells(2).Value = ImpTra(7, mWrk) Then
                            row.Cells(0).Value = True
                            row.Cells(gp_Descuento).Value = ImpTra(5, mWrk)
                            dgvImpuestosT.Rows(row.Index).Visible = True
                            Dim oRow1(7) As Object
                            dgvImpTra.Rows.Add(oRow1)
                            dgvImpTra.Item(0, dgvImpTra.Rows.Count - 1).Value = IdCompraD
                            dgvImpTra.Item(1, dgvImpTra.Rows.Count - 1).Value = Format(SubTotal, "###,###,###,##0.00")
                            dgvImpTra.Item(2, dgvImpTra.Rows.Count - 1).Value = row.Cells(1).Value
                            dgvImpTra.Item(3, dgvImpTra.Rows.Count - 1).Value = row.Cells(7).Value
                            dgvImpTra.Item(4, dgvImpTra.Rows.Count - 1).Value = row.Cells(6).Value
                            dgvImpTra.Item(5, dgvImpTra.Rows.Count - 1).Value = ImpTra(5, mWrk)
                            dgvImpTra.Item(6, dgvImpTra.Rows.Count - 1).Value = row.Cells(3).Value
                            dgvImpTra.Item(7, dgvImpTra.Rows.Count - 1).Value = ImpTra(7, mWrk)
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
            ' Once the flag is cleared, the grid's totals are recomputed with the new row values.
            SumarizaDetalleDeProductos(dgvProductos)
            ' The view scrolls to the last row and selects it, whatever row Renglon was.
            dgvProductos.FirstDisplayedScrollingRowIndex = dgvProductos.Rows.Count - 1
            dgvProductos.ClearSelection()
            dgvProductos.CurrentRow.Selected = False
            dgvProductos.Rows.Item(dgvProductos.Rows.Count - 1).Selected = True
        End If

        frmImpuesto = Nothing
        ' Focus returns to the add button whether the dialog was accepted or not.
        Me.btnAgregarProducto.Focus()
    End Sub

    ''' <summary>
    ''' For every detail row whose key equals IdCompraD, a catalog row matches when its column 3
    ''' equals detail column 6, its column 7 equals detail column 3 and its column 6 equals detail
    ''' column 4. This is the same mapping ModificaProducto uses when it writes detail rows.
    ''' Matching catalog rows are checked and given the stored discount, and the catalog's column 2
    ''' is written back into detail column 7. Rows that don't match are left as they are.
    ''' </summary>
    Private Sub MostrarImpuestosDelProducto(IdCompraD As Integer)
        If dgvImpRet.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvImpRet.Rows
                If row.Cells(0).Value = IdCompraD Then
                    For Each Impuesto As DataGridViewRow In dgvImpuestosR.Rows
                        ' VB's And does not short-circuit, so all three comparisons are evaluated
                        ' for every catalog row.
                        If Impuesto.Cells(3).Value = row.Cells(6).Value And
                                    Impuesto.Cells(7).Value = row.Cells(3).Value And
                                    Impuesto.Cells(6).Value = row.Cells(4).Value Then
                            Impuesto.Cells(0).Value = True
                            Impuesto.Cells(gp_Descuento).Value = row.Cells(5).Value
                            row.Cells(7).Value = Impuesto.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            ' An empty detail grid means no line has withheld taxes, so the whole catalog grid is
            ' emptied rather than unchecked.
            dgvImpuestosR.Rows.Clear()
        End If

        If dgvImpTra.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvImpTra.Rows
                If row.Cells(0).Value = IdCompraD Then
                    For Each Impuesto As DataGridViewRow In dgvImpuestosT.Rows
                        If Impuesto.Cells(3).Value = row.Cells(6).Value And
                                    Impuesto.Cells(7).Value = row.Cells(3).Value And
                                    Impuesto.Cells(6).Value = row.Cells(4).Value Then
                            Impuesto.Cells(0).Value = True
                            Impuesto.Cells(gp_Descuento).Value = row.Cells(5).Value
                            row.Cells(7).Value = Impuesto.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            dgvImpuestosT.Rows.Clear()
        End If


        ' Both grids are repainted so the checkmarks and discounts written above show at once.
        dgvImpuestosR.Refresh()
        dgvImpuestosT.Refresh()
    End Sub

    Private Sub MoverCompraALaPantalla(dsData As DataSet)
        Dim dr As DataRow = Nothing
        ' Only the first row of the CompraE table is read, so the table must contain at least one
        ' row.
        dr = dsData.Tables("CompraE").Rows(0)
        Me.tbProveedor.Text = dr("Proveedor")
        Me.tbProveedorNombre.Text = dr("ProveedorNombre").ToString.Trim()
        Me.tbIdCompraEA.Text = dr("IdCompraE")
        ' A null Fecha shows the current date and time; IIf evaluates both branches before
        ' choosing.
        Me.dtpFecha.Value = IIf(IsDBNull(dr("Fecha")), Now(), dr("Fecha"))
        Me.tbSFactura.Text = dr("SFactura").ToString.Trim()
        Me.tbNFactura.Text = dr("NFactura").ToString.Trim()
        Me.tbNotaORemision.Text = dr("Remision").ToString.Trim()
        ' Null pedido and surtido dates are shown as the picker's MinDate.
        If IsDBNull(dr("FechaPedido")) Then
            Me.dtpFechaPedido.Value = Me.dtpFechaPedido.MinDate
        Else
            Me.dtpFechaPedido.Value = dr("FechaPedido")
        End If
        If IsDBNull(dr("FechaSurtido")) Then
            Me.dtpFechaSurtido.Value = Me.dtpFechaSurtido.MinDate
        Else
            Me.dtpFechaSurtido.Value = dr("FechaSurtido")
        End If

        ' Piece counts use three decimals, e.g. 1234.5 becomes "1,234.500".
        Me.tbPiezasSurtidas.Text = Format(dr("PiezasTSurtidas"), "###,###,###,##0.000")
        Me.tbPiezasDProveedor.Text = Format(dr("PiezasTDProveedor"), "###,###,###,##0.000")
        Me.tbPiezasVendidas.Text = Format(dr("PiezasTVendidas"), "###,###,###,##0.000")
        Me.tbPiezasDCliente.Text = Format(dr("PiezasTDCliente"), "###,###,###,##0.000")
        Me.tbPiezasAInventario.Text = Format(dr("PiezasTAInventario"), "###,###,###,##0.000")
        Me.tbPiezasRInventario.Text = Format(dr("PiezasTRInventario"), "###,###,###,##0.000")
        Me.tbPiezasExistencia.Text = Format(dr("PiezasTExistencia"), "###,###,###,##0.000")
        Me.tbPiezasApartado.Text = Format(dr("PiezasTApartado"), "###,###,###,##0.000")

        ' The subtotal shown is derived rather than read: ImporteCompraMN plus withheld minus
        ' transferred taxes, e.g. 1160.00 + 40.00 − 160.00 = 1040.00.
        Me.tbSubTotalMN.Text = Format(dr("ImporteCompraMN") + dr("ImpRetTotalMN") - dr("ImpTraTotalMN"), "###,###,###,##0.00")
        Me.tbImpRetMN.Text = Format(dr("ImpRetTotalMN"), "###,###,###,##0.00")
        Me.tbImpTraMN.Text = Format(dr("ImpTraTotalMN"), "###,###,###,##0.00")

    End Sub
End Class
