' Implements the purchase-capture user control: the host sets the write-only properties, which
' store connection, warehouse, user, operation mode and supplier data in private fields, and the
' button handlers read those fields, so the properties must be set before the buttons are used.
' Adding a product makes sure a temporary purchase document exists, calling RegistrarCompra when
' pIdCompraE is zero. It then opens frmCapturarProducto configured from these fields. If the
' capture is accepted, it appends one row to dgvProductos and one row per matched tax to
' WithholdingTaxGrid and TransferredTaxGrid, each keyed by the returned detail id. Operation modes
' 2 and 3 enable both the accept validation and the supplier search. Editing the payment seeds
' frmFormaDePago from the text boxes and dgvPagos, and copies its results back only on acceptance.
Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    Public Event CerrarElControl As CerrarElControlEventHandler

    ''' <summary>
    ''' The server name is only stored here; it is later passed as SRV to the product capture
    ''' control and to the supplier search.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Stored for the product capture control (as BDD) and the supplier search.
    ''' </summary>
    Public WriteOnly Property BaseDeDatos As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' This is the one readable property; the same DataSet reference is handed to the product
    ''' capture control and to the payment form, so all three work on one object.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            DGyCP = pDGyCP
        End Get

        Set(ByVal value As DataSet)
            pDGyCP = value

        End Set
    End Property

    Public WriteOnly Property AlmacenCompra As Integer
        Set(ByVal value As Integer)
            pAlmacenCompra = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    ''' <summary>
    ''' Values 2 and 3 enable ValidaCompra on accept and the supplier search; any other value skips
    ''' both.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value

        End Set
    End Property

    ''' <summary>
    ''' pIdCompraE at zero means no temporary document exists yet, which makes
    ''' btnAgregarProducto_Click create one.
    ''' </summary>
    Public WriteOnly Property IdCompraE() As Integer
        Set(ByVal Value As Integer)
            pIdCompraE = Value
        End Set
    End Property

    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal value As Integer)
            pProveedor = value
            ' A supplier id of zero or below blanks the box instead of showing "0"; a positive id
            ' is shown through implicit conversion to text.
            If pProveedor > 0 Then tbProveedor.Text = pProveedor Else tbProveedor.Text = ""
        End Set
    End Property

    Public WriteOnly Property NombreProveedor() As String
        Set(ByVal value As String)
            pNombreProveedor = value
            tbNombreProveedor.Text = pNombreProveedor
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' ProcesaCompra starts True, so other modes always proceed; in modes 2 and 3 it is passed
        ' to ValidaCompra, and btnAceptarClick runs only if it is still True after that call.
        Dim ProcesaCompra As Boolean = True
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            ValidaCompra(ProcesaCompra)
        End If

        If ProcesaCompra = True Then
            btnAceptarClick()
        End If

    End Sub

    Private Sub btnAgregarProducto_Click(sender As Object, e As EventArgs) Handles btnAgregarProducto.Click
        Dim TipoDeDocumento As String = Nothing
        Dim TipoCambio As Decimal = 0
        Dim MonedaDePago As String = Nothing
        Dim TipoDeMoneda As String = Nothing

        ' Only numeric text replaces pIdCompraE; otherwise the field keeps its previous value.
        If IsNumeric(tbIdCompraE.Text) Then IdCompraE = tbIdCompraE.Text

        ' TipoDeDocumento becomes "F" only for that selection; any other value leaves Nothing,
        ' which picks the non-invoice caption on the dialog.
        If cmbTipoDeDocumento.SelectedValue = "F" Then TipoDeDocumento = "F"
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio = tbTipoCambio.Text
        ' With national currency checked, the currency comes from tbMonedaNacional and the type is
        ' fixed to "Peso Mexicano"; otherwise both come from cmbMoneda, and they stay Nothing when
        ' nothing is selected.
        If chbMonedaNacional.Checked = True Then
            MonedaDePago = tbMonedaNacional.Text
            TipoDeMoneda = "Peso Mexicano"
        Else
            If cmbMoneda.SelectedIndex >= 0 Then MonedaDePago = cmbMoneda.Text.Trim
            If cmbMoneda.SelectedIndex >= 0 Then TipoDeMoneda = cmbMoneda.SelectedValue
        End If

        'En caso de no haber creado el documento temporal
        If pIdCompraE = 0 Then
            ' The document must exist before the dialog opens because its id is passed as
            ' IdCompraE; the new id is shown at once, and Refresh repaints the box before the
            ' modal dialog appears.
            pIdCompraE = RegistrarCompra()
            tbIdCompraE.Text = pIdCompraE
            tbIdCompraE.Refresh()
        End If

        Dim frmCapProd As New velraTec.frmCapturarProducto
        frmCapProd.Text = IIf(TipoDeDocumento = "F", "Captura de productos [Factura]", "Captura de productos [Remision/Nota/Inventario/Traspaso]")
        frmCapProd.UcProducto1.ProcesoDeOperacion = 2 '1.- Capturar la Clave/QR, 2.- Capturar la cantidad
        frmCapProd.UcProducto1.SRV = pServidor
        frmCapProd.UcProducto1.BDD = pBaseDeDatos
        frmCapProd.UcProducto1.AlmacenCompra = pAlmacenCompra
        frmCapProd.UcProducto1.IdCompraE = pIdCompraE
        frmCapProd.UcProducto1.Moneda = MonedaDePago
        frmCapProd.UcProducto1.TipoDeCambio = TipoCambio
        frmCapProd.UcProducto1.TipoMoneda = TipoDeMoneda
        frmCapProd.UcProducto1.DGyCP = pDGyCP
        frmCapProd.UcProducto1.FormaDeIngreso = "C"
        frmCapProd.UcProducto1.NombreDeUsuario = pNombreDeUsuario
        ' InicializarControl runs only after every configuration value above has been assigned;
        ' Producto is reset to empty after it.
        frmCapProd.UcProducto1.InicializarControl()
        frmCapProd.UcProducto1.Producto = ""
        frmCapProd.StartPosition = FormStartPosition.CenterScreen
        frmCapProd.WindowState = FormWindowState.Normal
        frmCapProd.ShowDialog(Me)
        ' Rows are added only when the capture control reports Salir = "A"; on any other value the
        ' dialog is just disposed.
        If frmCapProd.UcProducto1.Salir = "A" Then

            Dim IdCompraD As Integer = 0
            Dim Cantidad As Decimal = 0
            ' A 22-element empty array adds a row of blank cells, which are then filled by column
            ' index on the last row, the row just added.
            Dim DatosDelProducto(21) As Object
            Dim CantidadyPrecio As Decimal = 0
            Dim CantidadyPrecioMN As Decimal = 0
            Dim ImporteRet(,) As Object = Nothing
            Dim ImporteTra(,) As Object = Nothing
            Dim PrecioU As Decimal = 0
            Dim PrecioUMN As Decimal = 0

            ' CargandoGrid stays True while the new product and tax rows are being written, and is
            ' set back to False once they are complete.
            CargandoGrid = True
            dgvProductos.Rows.Add(DatosDelProducto)
            IdCompraD = frmCapProd.UcProducto1.IdCompraD
            dgvProductos.Item(0, dgvProductos.Rows.Count - 1).Value = IdCompraD
            ' Column 1 of a freshly captured line always starts at 0.
            dgvProductos.Item(1, dgvProductos.Rows.Count - 1).Value = 0
            Cantidad = frmCapProd.UcProducto1.Cantidad
            dgvProductos.Item(2, dgvProductos.Rows.Count - 1).Value = Cantidad
            dgvProductos.Item(3, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.Producto
            dgvProductos.Item(4, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.Descripcion
            dgvProductos.Item(5, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.Presentacion
            dgvProductos.Item(6, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.Contenido
            dgvProductos.Item(7, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.ClaveMedida
            dgvProductos.Item(8, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.Unidad
            PrecioU = frmCapProd.UcProducto1.PrecioUnitario
            ' Prices are stored as formatted text with thousands separators and two decimals, e.g.
            ' 1234.5 becomes "1,234.50".
            dgvProductos.Item(9, dgvProductos.Rows.Count - 1).Value = Format(PrecioU, "###,###,###,##0.00")
            PrecioUMN = frmCapProd.UcProducto1.PrecioUnitarioMN
            dgvProductos.Item(gp_PrecioMN, dgvProductos.Rows.Count - 1).Value = Format(PrecioUMN, "###,###,###,##0.00")
            dgvProductos.Item(gp_Descuento, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.DescuentoUnitario
            ImporteRet = frmCapProd.UcProducto1.ImpRet
            ImporteTra = frmCapProd.UcProducto1.ImpTra
            ' Totals use the unformatted decimals: Cantidad 3 at PrecioU 12.50 gives "37.50" in
            ' column 16, and at PrecioUMN 250.00 gives "750.00" in the gp_TotalMN column.
            CantidadyPrecio = Cantidad * PrecioU
            dgvProductos.Item(16, dgvProductos.Rows.Count - 1).Value = Format(CantidadyPrecio, "###,###,###,##0.00")
            CantidadyPrecioMN = Cantidad * PrecioUMN
            dgvProductos.Item(gp_TotalMN, dgvProductos.Rows.Count - 1).Value = Format(CantidadyPrecioMN, "###,###,###,##0.00")


            dgvProductos.Item(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = frmCapProd.UcProducto1.ClaveSAT

            ' Called before the tax catalog grids are matched against the taxes returned by the
            ' capture.
            LimpiarGridsDeImpuestos()

            If Not IsNothing(ImporteRet) Then
                ' ImporteRet is a two-dimensional array whose second dimension indexes the
                ' returned taxes; element 7 is the key compared with catalog column 2, and element
                ' 5 is the amount.
                For io As Integer = 0 To UBound(ImporteRet, 2)
                    ' Every catalog row is scanned for each returned tax. A match is checked, made
                    ' visible and given the amount, and it adds a WithholdingTaxGrid row carrying
                    ' IdCompraD and the line base CantidadyPrecio. A non-match is hidden only if
                    ' it is still unchecked, so rows matched by an earlier tax stay visible.
                    For Each Fila As DataGridViewRow In dgvImpuestosR.Rows
                        If Fila.Cells(2).Value = ImporteRet(7, io) Then
                            Fila.Cells(0).Value = True
                            Fila.Cells(gp_Descuento).Value = ImporteRet(5, io)
                            dgvImpuestosR.Rows(Fila.Index).Visible = True
                            Dim DatosDelImpuesto(7) As Object
                            WithholdingTaxGrid.Rows.Add(DatosDelImpuesto)
                            ' Resulting columns: 0 detail id, 1 formatted base, 2–4 catalog cells
                            ' 1, 7 and 6, 5 the returned amount, 6 catalog cell 3, 7 the returned
                            ' key.
                            WithholdingTaxGrid.Item(0, WithholdingTaxGrid.Rows.Count - 1).Value = IdCompraD
                            WithholdingTaxGrid.Item(1, WithholdingTaxGrid.Rows.Count - 1).Value = Format(CantidadyPrecio, "###,###,###,##0.00")
                            WithholdingTaxGrid.Item(2, WithholdingTaxGrid.Rows.Count - 1).Value = Fila.Cells(1).Value
                            WithholdingTaxGrid.Item(3, WithholdingTaxGrid.Rows.Count - 1).Value = Fila.Cells(7).Value
                            WithholdingTaxGrid.Item(4, WithholdingTaxGrid.Rows.Count - 1).Value = Fila.Cells(6).Value
                            WithholdingTaxGrid.Item(5, WithholdingTaxGrid.Rows.Count - 1).Value = ImporteRet(5, io)
                            WithholdingTaxGrid.Item(6, WithholdingTaxGrid.Rows.Count - 1).Value = Fila.Cells(3).Value
                            WithholdingTaxGrid.Item(7, WithholdingTaxGrid.Rows.Count - 1).Value = ImporteRet(7, io)
                        ElseIf Fila.Cells(0).Value = False Then
                            dgvImpuestosR.Rows(Fila.Index).Visible = False
                        End If
                    Next
                Next
            Else
                ' With no withholding taxes returned, the withholding catalog grid is emptied
                ' completely rather than hidden row by row.
                dgvImpuestosR.Rows.Clear()
            End If

            ' Transferred taxes follow the same matching, hiding and row-building rules against
            ' dgvImpuestosT and TransferredTaxGrid.
            If Not IsNothing(ImporteTra) Then
                For io As Integer = 0 To UBound(ImporteTra, 2)
                    For Each Fila As DataGridViewRow In dgvImpuestosT.Rows
                        If Fila.Cells(2).Value = ImporteTra(7, io) Then
                            Fila.Cells(0).Value = True
                            Fila.Cells(gp_Descuento).Value = ImporteTra(5, io)
                            dgvImpuestosT.Rows(Fila.Index).Visible = True
                            Dim DatosDelImpuesto(7) As Object
                            TransferredTaxGrid.Rows.Add(DatosDelImpuesto)
                            TransferredTaxGrid.Item(0, TransferredTaxGrid.Rows.Count - 1).Value = IdCompraD
                            TransferredTaxGrid.Item(1, TransferredTaxGrid.Rows.Count - 1).Value = Format(CantidadyPrecio, "###,###,###,##0.00")
                            TransferredTaxGrid.Item(2, TransferredTaxGrid.Rows.Count - 1).Value = Fila.Cells(1).Value
                            TransferredTaxGrid.Item(3, TransferredTaxGrid.Rows.Count - 1).Value = Fila.Cells(7).Value
                            TransferredTaxGrid.Item(4, TransferredTaxGrid.Rows.Count - 1).Value = Fila.Cells(6).Value
                            TransferredTaxGrid.Item(5, TransferredTaxGrid.Rows.Count - 1).Value = ImporteTra(5, io)
                            TransferredTaxGrid.Item(6, TransferredTaxGrid.Rows.Count - 1).Value = Fila.Cells(3).Value
                            TransferredTaxGrid.Item(7, TransferredTaxGrid.Rows.Count - 1).Value = ImporteTra(7, io)
                        ElseIf Fila.Cells(0).Value = False Then
                            dgvImpuestosT.Rows(Fila.Index).Visible = False
                        End If
                    Next
                Next
            Else
                ' With no transferred taxes returned, the transferred catalog grid is emptied
                ' completely.
                dgvImpuestosT.Rows.Clear()
            End If
            CargandoGrid = False
            ' Once filling ends, the columns are resized, the totals are recomputed from the whole
            ' grid, and the view scrolls to the new last row, which becomes the only selected row.
            dgvProductos.AutoResizeColumns()
            SumarizaDetalleDeProductos(dgvProductos)
            dgvProductos.FirstDisplayedScrollingRowIndex = dgvProductos.Rows.Count - 1
            dgvProductos.ClearSelection()
            dgvProductos.CurrentRow.Selected = False
            dgvProductos.Rows(dgvProductos.Rows.Count - 1).Selected = True

        End If

        ' The dialog is disposed whether or not the capture was accepted, and focus returns to the
        ' add button for the next product.
        frmCapProd.Dispose()
        frmCapProd = Nothing
        btnAgregarProducto.Focus()

    End Sub

    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            Dim Tabla As Object
            Dim Campo1 As Object
            Dim Campo2 As Object
            Dim ValorParaBuscar1 As Object = Nothing
            Dim ValorParaBuscar2 As Object = Nothing

            ' The table AVI010PRV and its Proveedor and Nombre fields are passed to the search;
            ' both result values start as Nothing.
            Tabla = "AVI010PRV"
            Campo1 = "Proveedor"
            Campo2 = "Nombre"

            Dim Busca As New clsBuscarProveedor.clsBuscarProveedor
            Busca.BuscarProveedor(pServidor, pBaseDeDatos, Tabla, Campo1, Campo2, ValorParaBuscar1, ValorParaBuscar2)

            ' The text boxes change only when a non-blank supplier id comes back; the name is
            ' copied only if it is not Nothing.
            If Not IsNothing(ValorParaBuscar1) AndAlso ValorParaBuscar1.ToString.Trim.Length > 0 Then
                ' The box is written directly, so pProveedor and pNombreProveedor are not updated
                ' by a search.
                tbProveedor.Text = ValorParaBuscar1.ToString.Trim
                If Not IsNothing(ValorParaBuscar2) Then tbNombreProveedor.Text = ValorParaBuscar2.ToString.Trim
            End If
        End If

    End Sub

    Private Sub btnBorraTodo_Click(sender As Object, e As EventArgs) Handles btnBorraTodo.Click

        ' An empty grid shows an error message instead of calling btnBorraTodoClick.
        If dgvProductos.Rows.Count > 0 Then
            btnBorraTodoClick()
        Else
            MsgBox("No existen productos que eliminar de la compra en proceso.", MsgBoxStyle.Critical, "GRID SIN PRODUCTOS")
        End If

    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        Dim Anticipo As Decimal = 0
        Dim TotalPagado As Decimal = 0
        Dim Credito As Decimal = 0
        Dim Saldo As Decimal = 0
        Dim Abonos As Integer = 0
        Dim APagarCada As Integer = 0
        Dim APC As Integer = 0
        Dim APartirDe As DateTime = Nothing

        Dim CalendarioDePagos(,) As Object = Nothing

        ' The payment form opens in mode 3, seeded with the current total, method and form keys
        ' and installment count taken from the text boxes.
        Dim frmFDP As New frmFormaDePago
        With frmFDP
            .DGyCP = pDGyCP
            .ProcesoDeOperacion = 3
            .TotalCompra = tbTotalAPagar.Text
            .MDP = tbMDP.Text
            .FDP = tbFDP.Text
            .Abonos = tbAbonos.Text
            If tbMDP.Text = "PPD" Then
                .Anticipo = tbAnticipoDelPago.Text
                ' For "PPD", the credit is the total minus the advance, computed by implicit
                ' numeric conversion of the text; e.g. 1000 and 200 give 800.
                .Credito = tbTotalAPagar.Text - tbAnticipoDelPago.Text
                .APC = tbAPC.Text
                .APartirDe = tbAPartirDe.Text
                ' The schedule is 9 by N: the first index is the dgvPagos column (0 to 8) and the
                ' second is the payment row, with each cell copied to (column, row).
                ReDim CalendarioDePagos(8, dgvPagos.Rows.Count - 1)
                For Each Fila As DataGridViewRow In dgvPagos.Rows
                    For Each Columna As DataGridViewColumn In dgvPagos.Columns
                        CalendarioDePagos(Columna.Index, Fila.Index) = dgvPagos.Item(Columna.Index, Fila.Index).Value
                    Next
                Next
                .CalendarioDePagos = CalendarioDePagos
            Else
                ' Methods other than "PPD" send no starting date and no schedule.
                .APC = 0
                .APartirDe = Nothing
                .CalendarioDePagos = Nothing
            End If
            .InicializarControl()
            .WindowState = FormWindowState.Normal
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog()
            ' Results are copied back only when the form's tbSalir reads "A"; otherwise every
            ' field keeps its previous value.
            If .tbSalir.Text = "A" Then
                tbAnticipo.Text = Format(.Anticipo, "###,###,###,##0.00")
                tbACredito.Text = Format(.Credito, "###,###,###,##0.00")
                tbSaldo.Text = Format(.Saldo, "###,###,###,##0.00")

                Dim DatosDelMDP As String = .MetodoDePago
                Dim DatosDelMDPClave As String = .MDP
                Dim DatosDeFDP As String = .FormaDePago
                Dim DatosDeFDPClave As String = .FDP
                Anticipo = .Anticipo
                TotalPagado = .TotalPagado
                Credito = .Credito
                Saldo = .Saldo
                Abonos = .Abonos
                APagarCada = .APagarCada
                APC = .APC
                APartirDe = .APartirDe
                CalendarioDePagos = .CalendarioDePagos

                ' For "PPD" the credit fields show the returned values, with the date as
                ' yyyy-MM-dd; any other method zeroes the amounts and the installment count and
                ' blanks the period and date.
                If DatosDelMDPClave = "PPD" Then
                    tbAnticipoDelPago.Text = Format(Anticipo, "###,###,###,##0.00")
                    tbCreditoPor.Text = Format(Credito, "###,###,###,##0.00")
                    tbAbonos.Text = Abonos
                    tbAPagarCada.Text = APagarCada
                    tbAPartirDe.Text = Format(APartirDe, "yyyy-MM-dd")
                Else
                    tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00")
                    tbCreditoPor.Text = Format(0, "###,###,###,##0.00")
                    tbAbonos.Text = 0
                    tbAPagarCada.Text = ""
                    tbAPartirDe.Text = ""
                End If
            End If
        End With
        ' Disposed after the With block, once every returned value has been read.
        frmFDP.Dispose()

    End Sub

End Class
