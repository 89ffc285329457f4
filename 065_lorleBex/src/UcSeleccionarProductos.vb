Imports clsProcGenerales
''' <summary>
''' User control through which staff pick returned product lines for a credit note. The host sets
''' the write-only properties, calls InicializarControl, and handles SalirDelControl, then reads the
''' four read-only result properties. Searching fills dgvVentas, clicking a sale fills dgvProductos,
''' and clicking a returned-quantity cell adds the line to or removes it from the
''' pArrProducto/pArrProductos pair. Each change updates the footer totals.
''' </summary>
Public Class ucSeleccionarProductos
    ''' <summary>
    ''' Raised only by btnAceptar_Click, after the selection has passed its checks and the
    ''' r-prefixed result fields have been filled. A handler can read VentasNormales,
    ''' VentasFacturadas, ValorNDC and ArrProductos at that point.
    ''' </summary>
    Public Event SalirDelControl()
    '  Variables
    Dim pCargando As Boolean = True
    ''' <summary>
    ''' Holds the till list bound to cmbCaja. Unlike dsVenta and dsProducto, it is created once and
    ''' never replaced.
    ''' </summary>
    Dim dsCajas As New DataSet
    ''' <summary>
    ''' Rebuilt as a new DataSet on every search that returns rows. It keeps the raw "Ventas" table
    ''' that the grid rows were copied from.
    ''' </summary>
    Dim dsVenta As New DataSet
    ''' <summary>
    ''' Replaced each time VerProductos loads a sale. The restore path of dgvProductos_CellClick
    ''' reads it back to put a line's original values into the grid, so it must belong to the sale
    ''' currently shown.
    ''' </summary>
    Dim dsProducto As New DataSet
    '  Propiedades
    Private pServidor As String = ""
    ''' <summary>
    ''' pServidor and pBaseDeDatos are passed unchanged to every data call and to the customer
    ''' search dialog. They must be set before InicializarControl, because LlenaComboCajas already
    ''' queries with them.
    ''' </summary>
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' Must contain an "Almacenes" table with "Almacen" and "Nombre" columns for the store combo.
    ''' LlenarCombos reads it without a Nothing check, so the host sets it before
    ''' InicializarControl.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Starts as the caller's store and is then overwritten by the combo selection. The clear
    ''' button resets it to 0, and that value is sent to the sales query as it stands.
    ''' </summary>
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' Only its value is tested here. When it is 5, quantity clicks in dgvProductos are ignored.
    ''' When it is 2 or 3, it picks the bounds given to the restore dialog.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Private pIdCompra As Integer = 0
    ''' <summary>
    ''' Declared as Object so that Load can test it with IsNumeric. After that it is updated only by
    ''' tbCliente_TextChanged, and only with positive numbers.
    ''' </summary>
    Private pCliente As Object = Nothing
    Private pClienteNombre As String = ""
    Private pNombreDeUsuario As String = ""
    ''' <summary>
    ''' This field and rVentasFacturadas are copied from the working counters only when Aceptar
    ''' succeeds. Until then they stay 0.
    ''' </summary>
    Private rVentasNormales As Integer = 0
    Private rVentasFacturadas As Integer = 0
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so ValorNDC reads 0 until a selection is accepted.
    ''' </summary>
    Private rValorNDC As Decimal = Nothing
    ''' <summary>
    ''' Receives the same array reference as pArrProductos on accept. It is not a copy.
    ''' </summary>
    Private rArrProductos(,) As Object = Nothing

    ''' <summary>
    ''' 0 means no till is chosen. It is sent to the sales query as is.
    ''' </summary>
    Private pCaja As Integer = 0
    Private pColumnaV As Integer = 0
    ''' <summary>
    ''' This field and pRenglonP are set by the RowEnter handlers. The click handler, VerProductos
    ''' and the restore logic index rows through them rather than through the event's row, so they
    ''' must point at the row just clicked.
    ''' </summary>
    Private pRenglonV As Integer = 0
    Private pColumnaP As Integer = 0
    Private pRenglonP As Integer = 0
    ''' <summary>
    ''' Working selection. The first dimension has 17 slots, 0 to 16, which mirror dgvProductos
    ''' columns. The second dimension has one entry per selected product line. Slot 0 is IdVentaE,
    ''' slot 1 is IdVentaD and slot 6 is the chosen returned quantity. It stays Nothing until the
    ''' first selection.
    ''' </summary>
    Private pArrProductos(,) As Object = Nothing
    ''' <summary>
    ''' Parallel key list of IdVentaD values, kept in the same order as the second dimension of
    ''' pArrProductos. Array.IndexOf on it gives the column to update or remove. The two arrays must
    ''' always grow and shrink together.
    ''' </summary>
    Private pArrProducto() As Integer = Nothing
    ''' <summary>
    ''' VFacturadas and VNormales count accepted captures, split by whether the sale carries a
    ''' non-zero invoice number. The restore path decrements them. btnAceptar_Click needs exactly
    ''' one of them to be non-zero.
    ''' </summary>
    Dim VFacturadas As Integer = 0
    Dim VNormales As Integer = 0

    ''' <summary>
    ''' Column positions in dgvVentas. They are valid indexes only because CrearDefinicionGridVentas
    ''' adds exactly one column per value, in ascending order from 0.
    ''' </summary>
    Private Const dgv_VIdVenta As Integer = 0
    Private Const dgv_VFechaVenta As Integer = 1
    Private Const dgv_VAlmacen As Integer = 2
    Private Const dgv_VCaja As Integer = 3
    Private Const dgv_VOperacion As Integer = 4
    Private Const dgv_VHoraVenta As Integer = 5
    Private Const dgv_VOrdenDeCompra As Integer = 6
    Private Const dgv_VCliente As Integer = 7
    Private Const dgv_VClienteNombre As Integer = 8
    Private Const dgv_VMetodoDePago As Integer = 9
    Private Const dgv_VFormaDePago As Integer = 10
    Private Const dgv_VVentaACredito As Integer = 11
    Private Const dgv_VImporteDeVenta As Integer = 12
    Private Const dgv_VImportePagado As Integer = 13
    Private Const dgv_VCambio As Integer = 14
    Private Const dgv_VFechaDelPago As Integer = 15
    Private Const dgv_VHoraDelPago As Integer = 16
    Private Const dgv_VVendedor As Integer = 17
    Private Const dgv_VVendedorNombre As Integer = 18
    Private Const dgv_VVersionFactura As Integer = 19
    Private Const dgv_VLetraFactura As Integer = 20
    Private Const dgv_VNumeroFactura As Integer = 21
    Private Const dgv_VFechaFactura As Integer = 22
    Private Const dgv_VPiezasVendidas As Integer = 23
    Private Const dgv_VCantidadDevuelta As Integer = 24
    Private Const dgv_VUsuario As Integer = 25
    Private Const dgv_VVerProductos As Integer = 26
    ''' <summary>
    ''' Hidden column holding the sale's state code: "C" for fully returned, "P" for partially
    ''' returned, "T" for in the current selection. The restore path reads it to repaint the row.
    ''' </summary>
    Private Const dgv_VColor As Integer = 27
    ''' <summary>
    ''' Column count, used to size the placeholder row array in btnBuscarClick. Dim NVenta(27) gives
    ''' 28 elements, one per column 0 to 27.
    ''' </summary>
    Private Const dgv_VColumnas As Integer = 28

    ''' <summary>
    ''' Column positions in dgvProductos. The click handler and VerProductos use the literals 0, 1,
    ''' 5, 6 and 9, which equal dgv_PIdVentaE, dgv_PIdVentaD, dgv_PCantidad, dgv_PCantidadDevuelta
    ''' and dgv_PPrecioFinal.
    ''' </summary>
    Private Const dgv_PIdVentaE As Integer = 0
    Private Const dgv_PIdVentaD As Integer = 1
    Private Const dgv_PClaveProdServ As Integer = 2
    Private Const dgv_PProducto As Integer = 3
    Private Const dgv_PDescripcion As Integer = 4
    Private Const dgv_PCantidad As Integer = 5
    Private Const dgv_PCantidadDevuelta As Integer = 6
    Private Const dgv_PClaveUnidad As Integer = 7
    Private Const dgv_PMoneda As Integer = 8
    Private Const dgv_PPrecioFinal As Integer = 9
    ''' <summary>
    ''' This column and dgv_PImporteDeVentaMN are filled only when the restore path rewrites a row.
    ''' VerProductos leaves them empty.
    ''' </summary>
    Private Const dgv_PPrecioFinalMN As Integer = 10
    Private Const dgv_PPorcentajeDeDescuento As Integer = 11
    Private Const dgv_PImporteDeVenta As Integer = 12
    Private Const dgv_PImporteDeVentaMN As Integer = 13
    Private Const dgv_PListaDePrecios As Integer = 14
    Private Const dgv_PNumeroDeSerie As Integer = 15
    Private Const dgv_PCuentaPredial As Integer = 16
    ''' <summary>
    ''' Count of product columns. The grid definition loops 0 to 16, and the selection arrays use
    ''' the same 0 to 16 range.
    ''' </summary>
    Private Const dgv_PColumnas As Integer = 17

    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Cliente As Object
        Set(value As Object)
            pCliente = value
        End Set
    End Property
    ''' <summary>
    ''' Besides storing the value, it writes the name into tbClienteNombre at once, so setting it
    ''' before the control is shown is enough to display it.
    ''' </summary>
    Public WriteOnly Property ClienteNombre As String
        Set(value As String)
            pClienteNombre = value
            tbClienteNombre.Text = pClienteNombre
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public ReadOnly Property VentasNormales As Integer
        Get
            Return rVentasNormales
        End Get
    End Property
    Public ReadOnly Property VentasFacturadas As Integer
        Get
            Return rVentasFacturadas
        End Get
    End Property
    Public ReadOnly Property ValorNDC As Decimal
        Get
            Return rValorNDC
        End Get
    End Property
    ''' <summary>
    ''' Returned as Object. A caller must cast it back to a two-dimensional Object array laid out as
    ''' described for pArrProductos. It is Nothing if Aceptar has not succeeded.
    ''' </summary>
    Public ReadOnly Property ArrProductos As Object
        Get
            Return rArrProductos
        End Get
    End Property
    ''' <summary>
    ''' Shared by all three period buttons. It also fires for the button being unchecked, so the If
    ''' chain reads the current checked state instead of the sender. pnlFechas and pnlMes sit at the
    ''' same position, so exactly one of them is shown. With none checked, nothing changes.
    ''' </summary>
    Private Sub RadioButtons_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnDia.CheckedChanged, rbtnRango.CheckedChanged, rbtnMes.CheckedChanged
        ' Día shows only the start date, because the search sends that one date as both bounds.
        If rbtnDia.Checked Then
            pnlFechas.Visible = True
            lblFechaDesde.Visible = True
            dtpFechaDesde.Visible = True

            lblFechaHasta.Visible = False
            dtpFechaHasta.Visible = False

            pnlMes.Visible = False
            dtpMes.Visible = False
        ElseIf rbtnRango.Checked Then
            pnlFechas.Visible = True
            lblFechaDesde.Visible = True
            dtpFechaDesde.Visible = True

            lblFechaHasta.Visible = True
            dtpFechaHasta.Visible = True

            pnlMes.Visible = False
            dtpMes.Visible = False
        ElseIf rbtnMes.Checked Then
            pnlFechas.Visible = False
            lblFechaDesde.Visible = False
            dtpFechaDesde.Visible = False

            dtpFechaHasta.Visible = False
            dtpFechaHasta.Visible = False

            pnlMes.Visible = True
            dtpMes.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Header clicks arrive with index -1 and are filtered out. Only the IdVenta button column and
    ''' the "Ver productos" column open the sale's lines, and the sale id is always read from column
    ''' 0 of the clicked row.
    ''' </summary>
    Private Sub dgvVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If (Me.dgvVentas.Columns(e.ColumnIndex).Name = "dgvVerProductos" Or
                              Me.dgvVentas.Columns(e.ColumnIndex).Name = "dgvIdVenta") Then
                VerProductos(dgvVentas(0, e.RowIndex).Value)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column 0 is excluded by the &gt; 0 test. Only the button column named "dgvCantidadDevuelta"
    ''' reacts. Rows painted OrangeRed by VerProductos are those whose sold quantity already equals
    ''' the returned quantity, and they are locked here.
    ''' </summary>
    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 AndAlso pProcesoDeOperacion <> 5 Then
            If Me.dgvProductos.Columns(e.ColumnIndex).Name = "dgvCantidadDevuelta" Then
                If Me.dgvProductos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.OrangeRed Then
                    MsgBox("No se permite modificar la cantidad a devolver de un producto ya en devolución. Verifique", vbCritical, "PRODUCTO YA EN NOTA DE CREDITO ANTERIOR")
                Else
                    Dim PiezasVendidas As Decimal = 0
                    Dim PiezasDevueltas As Decimal = 0
                    Dim CantidadSolicitada As Decimal = 0
                    Dim Disponible As Decimal = 0
                    Dim ImporteSolicitado As Decimal = 0
                    Dim NDisponible As Integer = 0
                    ' Column 5 is the sold quantity. Column 6 is the returned quantity, which
                    ' VerProductos fills from the database or from the current selection.
                    ' PiezasDevueltas and CantidadSolicitada both start from column 6.
                    If IsNumeric(dgvProductos(5, e.RowIndex).Value) Then
                        PiezasVendidas = dgvProductos(5, e.RowIndex).Value
                    End If
                    If IsNumeric(dgvProductos(6, e.RowIndex).Value) Then
                        PiezasDevueltas = dgvProductos(6, e.RowIndex).Value
                    End If
                    If IsNumeric(dgvProductos(6, e.RowIndex).Value) Then
                        CantidadSolicitada = dgvProductos(6, e.RowIndex).Value
                    End If
                    ' Remaining units as an Integer. VB converts Decimal to Integer with banker's
                    ' rounding, so sold 2.5 with 0 returned gives 2, and sold 3 with 1 returned
                    ' gives 2. A value of 0 or less sends the click to the restore branch.
                    NDisponible = PiezasVendidas - PiezasDevueltas
                    ' Lower bound for the capture dialog: 0.001 when nothing has been returned
                    ' yet, otherwise the remaining amount. Sold 5 with 2 returned gives a minimum
                    ' of 3.
                    If PiezasDevueltas = 0 Then
                        Disponible = 0.001D
                    Else
                        Disponible = PiezasVendidas - PiezasDevueltas
                    End If
                    ' Despite its name, ImporteSolicitado holds the remaining quantity and is used
                    ' as the dialog's maximum. Sold 5 with 2 returned gives 3.
                    ImporteSolicitado = PiezasVendidas - PiezasDevueltas

                    ' With units remaining, the capture dialog opens. Otherwise the line is
                    ' treated as already taken, and the restore dialog is offered to undo it.
                    If NDisponible > 0 Then
                        ' The dialog receives a start value, a minimum and a maximum. It reports
                        ' acceptance through Salir = "A", which is checked below before anything
                        ' changes.
                        Dim CV As New clsCapturarValor.clsCapturaValor
                        CV.SeleccionDeIngreso = "C"
                        CV.ValorEstablecido = NDisponible
                        CV.ValorMinimo = Disponible
                        CV.ValorMaximo = ImporteSolicitado
                        CV.CapturarValor()

                        If CV.Salir = "A" Then
                            Dim CantidadAceptada As Decimal = IIf(CV.ValorEstablecido > 0, 1, 0)
                            PiezasDevueltas = IIf(CantidadAceptada > 0, CV.ValorEstablecido, 0)
                            Dim Importe As Decimal = 0
                            Dim TotalDevuelto As Decimal = 0
                            ' Price from column 9 times the accepted units. A price of 120.50 and
                            ' 1 unit gives 120.50, which is added to the selected total.
                            Importe = CDec(dgvProductos(9, e.RowIndex).Value) * PiezasDevueltas
                            ' New returned figure written to column 6: the previous value plus the
                            ' accepted units. With 2 previously and 1 accepted it becomes 3.000.
                            TotalDevuelto = CantidadSolicitada + PiezasDevueltas

                            dgvProductos(6, e.RowIndex).Value = Format(TotalDevuelto, "###,###,###,##0.000")
                            ' Agregar a Arreglo de productos para generar la devolución
                            If CantidadAceptada > 0 Then

                                ' Paints the sale row and the product row with the temporary
                                ' selection colours. The row indexes come from RowEnter, which ran
                                ' before this click.
                                dgvVentas.Rows(pRenglonV).DefaultCellStyle.BackColor = VentaNDCTemporalBC
                                dgvVentas.Rows(pRenglonV).DefaultCellStyle.ForeColor = VentaNDCTemporalFC
                                dgvProductos.Rows(pRenglonP).DefaultCellStyle.BackColor = VentaNDCTemporalBC
                                dgvProductos.Rows(pRenglonP).DefaultCellStyle.ForeColor = VentaNDCTemporalFC

                                ' First selection: both arrays are created with a single slot, and
                                ' the row's 17 cells are copied into column 0.
                                Dim LineaNueva As Boolean = True
                                If IsNothing(pArrProductos) Then
                                    ReDim pArrProducto(0)
                                    ReDim pArrProductos(16, 0)
                                    pArrProducto(UBound(pArrProducto)) = dgvProductos(1, pRenglonP).Value
                                    For I = 0 To 16
                                        pArrProductos(I, UBound(pArrProductos, 2)) = dgvProductos(I, pRenglonP).Value
                                    Next
                                Else
                                    ' Later selections look the line up by IdVentaD. A known line
                                    ' has its stored values refreshed from the grid, so slot 6
                                    ' follows the latest returned quantity.
                                    Dim IdArticulo As Integer = 0
                                    Dim Pos As Integer = 0
                                    IdArticulo = dgvProductos(1, pRenglonP).Value
                                    Pos = Array.IndexOf(pArrProducto, IdArticulo)
                                    If Pos >= 0 Then
                                        LineaNueva = False
                                        For I = 0 To 15
                                            pArrProductos(I, Pos) = dgvProductos(I, pRenglonP).Value
                                        Next
                                    Else
                                        'Redimensionar el arreglo
                                        ReDim Preserve pArrProducto(UBound(pArrProducto) + 1)
                                        ' ReDim Preserve can only grow the last dimension of a
                                        ' multi-dimensional array. That is why products run along
                                        ' the second dimension and the 17 fields along the first.
                                        ReDim Preserve pArrProductos(16, UBound(pArrProductos, 2) + 1)
                                        pArrProducto(UBound(pArrProducto)) = dgvProductos(1, pRenglonP).Value
                                        For I = 0 To 16
                                            pArrProductos(I, UBound(pArrProductos, 2)) = dgvProductos(I, pRenglonP).Value
                                        Next
                                    End If
                                End If
                                'Pasar los productos para generar la nota de crédito
                                If Not LineaNueva Then
                                    ' A line already in the selection was counted when first added.
                                ElseIf IsNumeric(dgvVentas(dgv_VNumeroFactura, pRenglonV).Value) Then
                                    ' A numeric invoice number of 0 counts as a sale without
                                    ' invoice. A non-numeric value, such as an empty cell, also
                                    ' counts as one. Any other number counts as invoiced.
                                    If dgvVentas(dgv_VNumeroFactura, pRenglonV).Value = 0 Then
                                        VNormales += 1
                                    Else
                                        VFacturadas += 1
                                    End If
                                Else
                                    VNormales += 1
                                End If

                                ' CantidadAceptada is passed as the article count of a new line and
                                ' PiezasDevueltas as the quantity. The footer text boxes are then
                                ' re-added and reformatted by SumarValoresSeleccionados.
                                SumarValoresSeleccionados(IIf(LineaNueva, CantidadAceptada, 0), PiezasDevueltas, Importe)
                            End If
                            ' Recomputed on every accepted dialog, even when nothing was added, so
                            ' the paid total always reflects the current row colours.
                            SumarImportePagado()
                        End If

                        ' Finalizar runs whether or not the capture was accepted, before the
                        ' object is released.
                        CV.Finalizar()
                        CV = Nothing
                    Else
                        ' Restore branch: it undoes a line that has no units left. NDGuardar and
                        ' IdArticulo are the sale id and detail id of the clicked row, and they
                        ' locate the original data.
                        Dim NDGuardar As Integer = 0
                        Dim IdArticulo As Integer = 0
                        If IsNumeric(dgvProductos(0, e.RowIndex).Value) Then
                            NDGuardar = dgvProductos(0, e.RowIndex).Value
                        End If
                        If IsNumeric(dgvProductos(1, e.RowIndex).Value) Then
                            IdArticulo = dgvProductos(1, e.RowIndex).Value
                        End If
                        Dim RV As New clsCapturarValor.clsRestauraValor
                        RV.SeleccionDeIngreso = "C"
                        ' Mode 2 fixes the dialog at 0. Mode 3 fixes minimum, maximum and start at
                        ' the quantity currently shown. For any other mode no bounds are set here.
                        If pProcesoDeOperacion = 2 Then
                            RV.ValorEstablecido = 0
                            RV.ValorMinimo = 0
                            RV.ValorMaximo = 0
                        ElseIf pProcesoDeOperacion = 3 Then
                            RV.ValorEstablecido = CantidadSolicitada
                            RV.ValorMinimo = CantidadSolicitada
                            RV.ValorMaximo = CantidadSolicitada
                        End If
                        RV.RestaurarValor()

                        If RV.Salir = "A" Then

                            ' The original row is fetched from dsProducto with a filter such as
                            ' "IdVentaE = 1542 and IdVentaD = 7". Clone copies only the schema,
                            ' and ImportRow copies the matches into it. Only the first match is
                            ' used.
                            If dsProducto.Tables.Contains("Productos") AndAlso
                                    dsProducto.Tables("Productos").Rows.Count > 0 Then
                                Dim dtProductos As DataTable = Nothing

                                dtProductos = dsProducto.Tables("Productos").Clone
                                Dim rowProducto() As DataRow = dsProducto.Tables("Productos").Select(
                                    "IdVentaE = " & NDGuardar & " and IdVentaD = " & IdArticulo)

                                For Each NDatoRow As DataRow In rowProducto
                                    dtProductos.ImportRow(NDatoRow)
                                Next

                                If dtProductos.Rows.Count > 0 Then
                                    Dim NDatoRow As DataRow = dtProductos.Rows(0)
                                    With dgvProductos
                                        ' Rewrites all 17 cells from the stored row. This resets
                                        ' column 6 to the database's returned quantity and also
                                        ' fills the two MN columns that VerProductos leaves blank.
                                        .Item(0, e.RowIndex).Value = NDatoRow("IdVentaE")
                                        .Item(1, e.RowIndex).Value = NDatoRow("IdVentaD")
                                        .Item(2, e.RowIndex).Value = NDatoRow("ClaveProdServ").ToString.Trim
                                        .Item(3, e.RowIndex).Value = NDatoRow("Producto").ToString.Trim
                                        .Item(4, e.RowIndex).Value = NDatoRow("Descripcion").ToString.Trim
                                        .Item(5, e.RowIndex).Value = NDatoRow("Cantidad")
                                        .Item(6, e.RowIndex).Value = NDatoRow("PiezasDCliente")
                                        .Item(7, e.RowIndex).Value = NDatoRow("ClaveUnidad")
                                        .Item(8, e.RowIndex).Value = NDatoRow("Moneda")
                                        .Item(9, e.RowIndex).Value = NDatoRow("PrecioFinal")
                                        .Item(10, e.RowIndex).Value = NDatoRow("PrecioFinalMN")
                                        .Item(11, e.RowIndex).Value = NDatoRow("PorcentajeDescuento")
                                        .Item(12, e.RowIndex).Value = NDatoRow("ImporteVenta")
                                        .Item(13, e.RowIndex).Value = NDatoRow("ImporteVentaMN")
                                        .Item(14, e.RowIndex).Value = NDatoRow("Lista de precios")
                                        .Item(15, e.RowIndex).Value = NDatoRow("Numero de serie").ToString.Trim
                                        .Item(16, e.RowIndex).Value = NDatoRow("CuentaPredial").ToString.Trim

                                    End With
                                End If

                            End If
                            ' One article is removed from the footer count for each restore.
                            Dim CForma As Integer = 1
                            Dim ImporteADevolver As Decimal = 0

                            ' Uses the units added in this session: the column 6 quantity read
                            ' before the restore minus the stored quantity now shown. A price of
                            ' 120.50 and a quantity of 2 gives 241.00, which is subtracted from
                            ' the selected total.
                            If IsNumeric(dgvProductos(6, e.RowIndex).Value) Then CantidadSolicitada -= dgvProductos(6, e.RowIndex).Value
                            ImporteADevolver = CDec(dgvProductos(9, e.RowIndex).Value) * CantidadSolicitada

                            ' Returns the sale row to the colour matching its stored code: "C"
                            ' complete, "P" partial, "T" temporary.
                            Select Case dgvVentas(dgv_VColor, pRenglonV).Value
                                Case "C"
                                    dgvVentas.Rows(pRenglonV).DefaultCellStyle.BackColor = VentaNDCCompletaBC
                                    dgvVentas.Rows(pRenglonV).DefaultCellStyle.ForeColor = VentaNDCCompletaFC
                                Case "P"
                                    dgvVentas.Rows(pRenglonV).DefaultCellStyle.BackColor = VentaNDCParcialBC
                                    dgvVentas.Rows(pRenglonV).DefaultCellStyle.ForeColor = VentaNDCParcialFC
                                Case "T"
                                    dgvVentas.Rows(pRenglonV).DefaultCellStyle.BackColor = VentaNDCTemporalBC
                                    dgvVentas.Rows(pRenglonV).DefaultCellStyle.ForeColor = VentaNDCTemporalFC
                            End Select
                            ' The product row loses its selection colours and returns to the
                            ' default background with black text.
                            dgvProductos.Rows(pRenglonP).DefaultCellStyle.BackColor = Color.Empty
                            dgvProductos.Rows(pRenglonP).DefaultCellStyle.ForeColor = Color.Black

                            'Quitar de la lista de productos
                            Dim IdArt As Integer = 0
                            Dim Pos As Integer = 0
                            Dim GNArray() As Integer
                            Dim GArrProductos(,) As Object
                            ' The slot to drop is found by IdVentaD of the row from RowEnter,
                            ' using the same key that was stored on selection.
                            IdArt = dgvProductos(1, pRenglonP).Value
                            Pos = Array.IndexOf(pArrProducto, IdArt)

                            ' New arrays one entry shorter than the current ones: the key list by
                            ' one element, the product array by one column.
                            ReDim GNArray(pArrProducto.Length - 2)
                            ReDim GArrProductos(16, UBound(pArrProductos, 2) - 1)


                            ' The keys before and after Pos are copied around the gap. Keys [7, 9,
                            ' 12] with Pos 1 become [7, 12].
                            If Pos > 0 Then
                                Array.Copy(pArrProducto, GNArray, Pos)
                            End If
                            If Pos < pArrProducto.Length - 1 Then
                                Array.Copy(pArrProducto, Pos + 1, GNArray, Pos, pArrProducto.Length - Pos - 1)
                            End If

                            ' VLetraFac is the destination column counter. It advances only for
                            ' kept columns, so the copy of every column except Pos ends up packed
                            ' with no hole.
                            Dim VLetraFac As Integer = 0
                            For Col = 0 To UBound(pArrProductos, 2)
                                If Col <> Pos Then
                                    For Ren = 0 To UBound(pArrProductos, 1)
                                        GArrProductos(Ren, VLetraFac) = pArrProductos(Ren, Col)
                                    Next
                                    VLetraFac += 1
                                End If

                            Next
                            ' Both references are swapped together, which keeps the key list and
                            ' the product array in the same order.
                            pArrProducto = GNArray
                            pArrProductos = GArrProductos

                            ' Decrements the counter that matches the sale's invoice number,
                            ' undoing the increment made when the line was selected.
                            If Not IsNumeric(dgvVentas(dgv_VNumeroFactura, pRenglonV).Value) OrElse dgvVentas(dgv_VNumeroFactura, pRenglonV).Value = 0 Then
                                VNormales -= 1
                            Else
                                VFacturadas -= 1
                            End If
                            RestarValoresSeleccionados(CForma, CantidadSolicitada, ImporteADevolver)
                            SumarImportePagado()
                        End If

                        RV.Finalizar()
                        RV = Nothing
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the footer totals back from their formatted text, then validates the counters before
    ''' publishing the results to the host.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim Valores As Decimal = 0
        Dim ImportePagado As Decimal = 0
        Dim Diferencia As Decimal = 0
        If IsNumeric(tbImporteSeleccionado.Text) Then
            Valores = tbImporteSeleccionado.Text
        End If
        If IsNumeric(tbImportePagado.Text) Then
            ImportePagado = tbImportePagado.Text
        End If
        If IsNumeric(tbDiferencia.Text) Then
            Diferencia = tbDiferencia.Text
        End If
        ' Invoiced and non-invoiced sales may not be mixed in one credit note, because an invoiced
        ' note must also be stamped.
        If VFacturadas > 0 And VNormales > 0 Then
            MsgBox("Seleccione solo ventas facturadas o solo ventas sin factura." & Chr(13) & Chr(10) &
                "Esto porque la nota de crédito facturada tambien se debe timbrar.", vbOKOnly)
        ElseIf VFacturadas = 0 And VNormales = 0 Then
            MsgBox("La nota de crédito debe indicar la cantidad de articulos/producto devuelto por el cliente." & Chr(13) & Chr(10) &
               "Seleccione una venta. De click en el boton de la derecha o izquierda para ver los productos." & Chr(13) & Chr(10) &
               "En el grid de productos. De clic en el botón de cantidad a devolver. El sistema mostrará" & Chr(13) & Chr(10) &
               "una ventana indicando el maximo de articulos/productos para devolver." & Chr(13) & Chr(10) &
               "Modifique el valor segun lo necesite y el sistema lo permita.", MsgBoxStyle.Information, "NO HAY SELECCION DE PRODUCTOS")
        Else
            rVentasNormales = VNormales
            rVentasFacturadas = VFacturadas
            ' Diferencia is paid minus selected, as computed in the TextChanged handler. The
            ' note's value is therefore the smaller of the two. Selected 500 with paid 350 gives
            ' 350, and selected 200 with paid 350 gives 200.
            If Diferencia < 0 Then
                rValorNDC = ImportePagado
            Else
                rValorNDC = Valores
            End If
            ' The working array is handed over by reference, and then the event tells the host it
            ' can read the results.
            rArrProductos = pArrProductos
            RaiseEvent SalirDelControl()
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub

    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        btnBuscarClienteClick()
    End Sub

    ''' <summary>
    ''' Clearing the store also clears the till. Setting SelectedIndex to -1 fires
    ''' SelectedValueChanged, but that handler ignores index -1, so both fields are zeroed here
    ''' explicitly.
    ''' </summary>
    Private Sub btnLimpiarAlmacen_Click(sender As Object, e As EventArgs) Handles btnLimpiarAlmacen.Click
        cmbAlmacen.SelectedIndex = -1
        cmbCaja.SelectedIndex = -1
        pAlmacen = 0
        pCaja = 0
    End Sub

    ''' <summary>
    ''' Same pattern as the store clear: the combo handler skips index -1, so pCaja is reset by
    ''' hand.
    ''' </summary>
    Private Sub btnLimpiarCaja_Click(sender As Object, e As EventArgs) Handles btnLimpiarCaja.Click
        cmbCaja.SelectedIndex = -1
        pCaja = 0
    End Sub

    ''' <summary>
    ''' KeyPress runs before the key reaches the text, so on Enter the box holds the complete number
    ''' typed. Other keys are screened through SoloNumeros, and a result of 0 is suppressed.
    ''' </summary>
    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress
        Dim Tecla As Short = 0
        Dim Idx As Integer = 0
        ' The key is upper-cased before taking its code, so 'a' and 'A' both give 65.
        Tecla = Asc(UCase(e.KeyChar))
        If IsNumeric(tbCliente.Text) Then Idx = tbCliente.Text
        ' Enter is code 13. The lookup runs only for a positive customer number, with the wait
        ' cursor shown during the call.
        If Tecla = 13 Then
            If Idx > 0 Then
                Me.Cursor = Cursors.WaitCursor
                Call mdlProcesosGenerales.BuscarInformacionDelCliente(pServidor, pBaseDeDatos, Idx, tbClienteNombre.Text)
                Me.Cursor = Cursors.Default
            End If
        Else
            Tecla = mdlDefinicionesGlobales.oProcGrales.SoloNumeros(Tecla, False)
            'Si la tecla presionada es igual a 0 (o sea, letras y números) . . .
            If Tecla = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the last search filters from the per-user settings that btnBuscarClick saves.
    ''' Setting the radio buttons fires their CheckedChanged handler, which shows the matching date
    ''' panel.
    ''' </summary>
    Private Sub ucSeleccionarProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Desde As Object = Nothing
        Dim Hasta As Object = Nothing
        Dim SelX As String = ""
        Dim Mdp As String = ""
        Dim Fact As String = ""

        ' A non-numeric pCliente, including the initial Nothing, leaves the customer box
        ' untouched. Zero or a negative number blanks it.
        If IsNumeric(pCliente) Then
            If pCliente > 0 Then
                tbCliente.Text = pCliente
            Else
                tbCliente.Text = ""
            End If
        End If
        If pClienteNombre.Trim.Length > 0 Then tbClienteNombre.Text = pClienteNombre.Trim

        ' Dates come back as text. IsDate guards against empty or unreadable values, and those
        ' fall back to the current date.
        Desde = GetSetting("AVI7", "NDC", "FD", "")
        Hasta = GetSetting("AVI7", "NDC", "FH", "")
        SelX = GetSetting("AVI7", "NDC", "SELX", "D")
        Mdp = GetSetting("AVI7", "NDC", "MDP", "TDO")
        Fact = GetSetting("AVI7", "NDC", "FAC", "T")

        ' The defaults are "D", "TDO" and "T". An unrecognised stored code leaves its radio group
        ' as it was.
        Select Case SelX
            Case "D"
                rbtnDia.Checked = True
            Case "R"
                rbtnRango.Checked = True
            Case "M"
                rbtnMes.Checked = True
        End Select
        If IsDate(Desde) Then
            dtpFechaDesde.Value = Desde
        Else
            dtpFechaDesde.Value = Now
        End If

        If IsDate(Hasta) Then
            dtpFechaHasta.Value = Hasta
        Else
            dtpFechaHasta.Value = Now
        End If

        Select Case Mdp
            Case "TDO"
                rbtnMDPTodo.Checked = True
            Case "PUE"
                rbtnMDPPUE.Checked = True
            Case "PPD"
                rbtnMDPPPD.Checked = True
        End Select

        Select Case Fact
            Case "T"
                rbtnFACTodo.Checked = True
            Case "S"
                rbtnFACSi.Checked = True
            Case "N"
                rbtnFACNo.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Records the row being entered, so later clicks and VerProductos know which sale row is
    ''' current.
    ''' </summary>
    Private Sub dgvVentas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter
        pColumnaV = e.ColumnIndex
        pRenglonV = e.RowIndex
    End Sub

    ''' <summary>
    ''' Records the current product row, which the selection and restore logic use to read the line
    ''' and to paint it.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        pColumnaP = e.ColumnIndex
        pRenglonP = e.RowIndex
    End Sub

    ''' <summary>
    ''' pCargando is True while InicializarControl binds the combos. Binding fires this event, so
    ''' the guard keeps pAlmacen at the caller's value until loading ends.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAlmacen.SelectedValueChanged
        If Not pCargando AndAlso cmbAlmacen.SelectedIndex >= 0 Then
            pAlmacen = cmbAlmacen.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Same guard as for the store combo. The till value is taken only after initialisation and
    ''' only for a real selection.
    ''' </summary>
    Private Sub cmbCaja_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCaja.SelectedValueChanged
        If Not pCargando AndAlso cmbCaja.SelectedIndex >= 0 Then
            pCaja = cmbCaja.SelectedValue
        End If
    End Sub


    ''' <summary>
    ''' Only positive numbers update pCliente. Clearing the box blanks the name but keeps pCliente,
    ''' and the search reads tbCliente directly.
    ''' </summary>
    Private Sub tbCliente_TextChanged(sender As Object, e As EventArgs) Handles tbCliente.TextChanged
        Dim Idx As Integer = 0
        If IsNumeric(tbCliente.Text) Then Idx = tbCliente.Text
        If Idx > 0 Then pCliente = Idx
        If tbCliente.Text.Trim.Length = 0 Then tbClienteNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Shared by both amount boxes, so any change to either total recomputes the difference. Paid
    ''' 350.00 with selected 500.00 gives -150.00, shown in dark red. The formatted text is what
    ''' btnAceptar_Click parses.
    ''' </summary>
    Private Sub tbImporteSeleccionado_TextChanged(sender As Object, e As EventArgs) Handles tbImporteSeleccionado.TextChanged, tbImportePagado.TextChanged
        Dim Valores As Decimal = 0
        Dim ImportePagado As Decimal = 0
        Dim Diferencia As Decimal = 0
        If IsNumeric(tbImporteSeleccionado.Text) Then
            Valores = tbImporteSeleccionado.Text
        End If
        If IsNumeric(tbImportePagado.Text) Then
            ImportePagado = tbImportePagado.Text
        End If
        Diferencia = ImportePagado - Valores
        If Diferencia < 0 Then
            tbDiferencia.ForeColor = Color.DarkRed
        ElseIf Diferencia = 0 Then
            tbDiferencia.ForeColor = Color.Black
        ElseIf Diferencia > 0 Then
            tbDiferencia.ForeColor = Color.Blue
        End If
        tbDiferencia.Text = Format(Diferencia, "###,###,###,##0.00")
    End Sub

#Region "Creacion de la definicion del grid y pose-eventos de los grid de compras y proveedores"
    ''' <summary>
    ''' Adds one column per index from 0 to dgv_VColor, 28 in all, so each constant equals its
    ''' column's position. Hidden columns are still created because the colouring logic reads them.
    ''' </summary>
    Private Sub CrearDefinicionGridVentas()
        For NColumn As Integer = 0 To dgv_VColor
            Select Case NColumn
                Case dgv_VIdVenta
                    Dim ColumnaBoton As New DataGridViewButtonColumn
                    ColumnaBoton.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ColumnaBoton.ReadOnly = True
                    ' The click handler recognises this column by its Name, so the name must not
                    ' change.
                    ColumnaBoton.Name = "dgvIdVenta"
                    If NColumn = dgv_VIdVenta Then ColumnaBoton.HeaderText = "IdVenta"
                    Me.dgvVentas.Columns.Add(ColumnaBoton)
                Case dgv_VAlmacen, dgv_VCaja, dgv_VOperacion, dgv_VCliente, dgv_VVendedor
                    Dim NColumnaTxt As New DataGridViewTextBoxColumn
                    NColumnaTxt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    NColumnaTxt.ReadOnly = True

                    If NColumn = dgv_VAlmacen Then NColumnaTxt.HeaderText = "Almacen"
                    If NColumn = dgv_VCaja Then NColumnaTxt.HeaderText = "Caja"
                    If NColumn = dgv_VOperacion Then NColumnaTxt.HeaderText = "Operacion"
                    If NColumn = dgv_VCliente Then NColumnaTxt.HeaderText = "Cliente"
                    If NColumn = dgv_VVendedor Then NColumnaTxt.HeaderText = "Vendedor"
                    Me.dgvVentas.Columns.Add(NColumnaTxt)
                Case dgv_VImporteDeVenta, dgv_VImportePagado, dgv_VCambio
                    Dim NColumnaTxt As New DataGridViewTextBoxColumn
                    NColumnaTxt.DefaultCellStyle.Format = "n2"
                    NColumnaTxt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    NColumnaTxt.ReadOnly = True
                    If NColumn = dgv_VImporteDeVenta Then NColumnaTxt.HeaderText = "Importe de venta"
                    If NColumn = dgv_VImportePagado Then NColumnaTxt.HeaderText = "Importe pagado"
                    If NColumn = dgv_VCambio Then NColumnaTxt.HeaderText = "Cambio"
                    Me.dgvVentas.Columns.Add(NColumnaTxt)
                Case dgv_VVentaACredito
                    Dim ColumnaChk As New DataGridViewCheckBoxColumn
                    ColumnaChk.ReadOnly = True
                    ColumnaChk.HeaderText = "Venta a crédito"
                    Me.dgvVentas.Columns.Add(ColumnaChk)
                Case dgv_VFechaVenta, dgv_VFechaDelPago, dgv_VFechaFactura
                    Dim DateCol As New DataGridViewTextBoxColumn
                    ' Cell formats apply only to values that are dates or numbers. Values already
                    ' stored as text are displayed unchanged.
                    DateCol.DefaultCellStyle.Format = "yyyy-MM-dd"
                    DateCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DateCol.ReadOnly = True
                    If NColumn = dgv_VFechaVenta Then DateCol.HeaderText = "Fecha de venta"
                    If NColumn = dgv_VFechaDelPago Then DateCol.HeaderText = "Fecha de pago"
                    If NColumn = dgv_VFechaFactura Then DateCol.HeaderText = "Fecha factura"
                    Me.dgvVentas.Columns.Add(DateCol)
                ' btnBuscarClick already writes the hour as formatted text, so this column format
                ' does not change what is shown.
                Case dgv_VHoraVenta, dgv_VHoraDelPago
                    Dim hCol As New DataGridViewTextBoxColumn
                    hCol.DefaultCellStyle.Format = "HH:mm:ss"
                    hCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    hCol.ReadOnly = True
                    If NColumn = dgv_VHoraVenta Then hCol.HeaderText = "Hora de venta"
                    If NColumn = dgv_VHoraDelPago Then hCol.HeaderText = "Hora de pago"
                    Me.dgvVentas.Columns.Add(hCol)
                Case dgv_VVerProductos
                    Dim ColumnaBoton As New DataGridViewButtonColumn
                    ColumnaBoton.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ColumnaBoton.ReadOnly = False
                    ' Also matched by Name in dgvVentas_CellClick to open the sale's lines.
                    ColumnaBoton.Name = "dgvVerProductos"
                    If NColumn = dgv_VVerProductos Then ColumnaBoton.HeaderText = "Ver productos"
                    Me.dgvVentas.Columns.Add(ColumnaBoton)
                Case Else
                    Dim NColumnaTxt As New DataGridViewTextBoxColumn
                    NColumnaTxt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    NColumnaTxt.ReadOnly = True
                    If NColumn = dgv_VOrdenDeCompra Then NColumnaTxt.HeaderText = "Orden de compra"
                    If NColumn = dgv_VClienteNombre Then NColumnaTxt.HeaderText = "Cliente nombre"
                    If NColumn = dgv_VMetodoDePago Then NColumnaTxt.HeaderText = "Metodo de pago"
                    If NColumn = dgv_VFormaDePago Then NColumnaTxt.HeaderText = "Forma de pago"
                    If NColumn = dgv_VVendedorNombre Then NColumnaTxt.HeaderText = "Vendedor nombre"
                    If NColumn = dgv_VVersionFactura Then NColumnaTxt.HeaderText = "Versión Factura"
                    If NColumn = dgv_VLetraFactura Then NColumnaTxt.HeaderText = "Letra Factura"
                    If NColumn = dgv_VNumeroFactura Then NColumnaTxt.HeaderText = "Número Factura"
                    If NColumn = dgv_VUsuario Then NColumnaTxt.HeaderText = "Usuario"
                    If NColumn = dgv_VPiezasVendidas Then NColumnaTxt.HeaderText = "PiezasVendidas"
                    If NColumn = dgv_VCantidadDevuelta Then NColumnaTxt.HeaderText = "CantidadDevuelta"
                    If NColumn = dgv_VColor Then NColumnaTxt.HeaderText = "Color"
                    Me.dgvVentas.Columns.Add(NColumnaTxt)
            End Select
        Next
        ' Freezing Operacion also freezes every column to its left, so id, date, store, till and
        ' operation stay visible while scrolling.
        Me.dgvVentas.Columns(dgv_VVentaACredito).Visible = False
        Me.dgvVentas.Columns(dgv_VOperacion).Frozen = True
        ' These columns are hidden but still filled. Their values decide the "C"/"P" colouring
        ' after a search.
        Me.dgvVentas.Columns(dgv_VPiezasVendidas).Visible = False
        Me.dgvVentas.Columns(dgv_VCantidadDevuelta).Visible = False
        Me.dgvVentas.Columns(dgv_VColor).Visible = False
    End Sub
    ''' <summary>
    ''' Adds the 17 product columns in index order, so the literal indexes used elsewhere stay
    ''' valid.
    ''' </summary>
    Private Sub CrearDefinicionGridProductos()
        For NColumn As Integer = 0 To dgv_PColumnas - 1
            Select Case NColumn
                Case dgv_PIdVentaE, dgv_PIdVentaD
                    Dim Col As New DataGridViewTextBoxColumn
                    Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Col.ReadOnly = True
                    If NColumn = dgv_PIdVentaE Then Col.HeaderText = "IdVenta"
                    If NColumn = dgv_PIdVentaD Then Col.HeaderText = "IdDetalle"
                    Me.dgvProductos.Columns.Add(Col)
                Case dgv_PPrecioFinal, dgv_PImporteDeVenta
                    Dim Col As New DataGridViewTextBoxColumn
                    Col.ReadOnly = True
                    Col.DefaultCellStyle.Format = "n2"
                    Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    If NColumn = dgv_PPrecioFinal Then Col.HeaderText = "Precio final"
                    If NColumn = dgv_PImporteDeVenta Then Col.HeaderText = "Importe de venta"
                    Me.dgvProductos.Columns.Add(Col)
                Case dgv_PCantidad, dgv_PPorcentajeDeDescuento
                    Dim Col As New DataGridViewTextBoxColumn
                    Col.ReadOnly = True
                    Col.DefaultCellStyle.Format = "n3"
                    Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    If NColumn = dgv_PCantidad Then Col.HeaderText = "Cantidad"
                    If NColumn = dgv_PPorcentajeDeDescuento Then Col.HeaderText = "% Descuento"
                    Me.dgvProductos.Columns.Add(Col)
                Case dgv_PCantidadDevuelta
                    Dim Col As New DataGridViewButtonColumn
                    Col.ReadOnly = True
                    Col.DefaultCellStyle.Format = "n3"
                    Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' The returned-quantity column is a button column named "dgvCantidadDevuelta".
                    ' Being ReadOnly, it changes only through the click handler's code.
                    Col.Name = "dgvCantidadDevuelta"
                    If NColumn = dgv_PCantidadDevuelta Then Col.HeaderText = "Cantidad devuelta"
                    Me.dgvProductos.Columns.Add(Col)
                Case Else
                    Dim Col As New DataGridViewTextBoxColumn
                    Col.ReadOnly = True
                    Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    If NColumn = dgv_PClaveProdServ Then Col.HeaderText = "Clave SAT"
                    If NColumn = dgv_PProducto Then Col.HeaderText = "Producto"
                    If NColumn = dgv_PDescripcion Then Col.HeaderText = "Descripcion"
                    If NColumn = dgv_PClaveUnidad Then Col.HeaderText = "Clave Unidad"
                    If NColumn = dgv_PMoneda Then Col.HeaderText = "Moneda"
                    If NColumn = dgv_PListaDePrecios Then Col.HeaderText = "Lista de precios"
                    If NColumn = dgv_PNumeroDeSerie Then Col.HeaderText = "Numero de serie"
                    If NColumn = dgv_PCuentaPredial Then Col.HeaderText = "Cuenta predial"
                    Me.dgvProductos.Columns.Add(Col)
            End Select
        Next
        Me.dgvProductos.Columns(dgv_PNumeroDeSerie).Visible = False
        Me.dgvProductos.Columns(dgv_PCuentaPredial).Visible = False
    End Sub
    ''' <summary>
    ''' Rows and then columns are removed from the last index down, so the remaining indexes do not
    ''' shift during the loop.
    ''' </summary>
    Private Sub BorrarDefinicionGridVentas()
        For n As Integer = Me.dgvVentas.Rows.Count - 1 To 0 Step -1
            Me.dgvVentas.Rows.RemoveAt(n)
        Next
        For n As Integer = Me.dgvVentas.Columns.Count - 1 To 0 Step -1
            Me.dgvVentas.Columns.RemoveAt(n)
        Next
    End Sub
    Private Sub BorrarDefinicionGridProductos()
        For n As Integer = Me.dgvProductos.Rows.Count - 1 To 0 Step -1
            Me.dgvProductos.Rows.RemoveAt(n)
        Next
        For n As Integer = Me.dgvProductos.Columns.Count - 1 To 0 Step -1
            Me.dgvProductos.Columns.RemoveAt(n)
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Turns the radio selections into filter codes, runs the sales query, and fills dgvVentas. It
    ''' then colours each row by its return state and by the current selection, and saves the
    ''' filters for the next session.
    ''' </summary>
    Private Sub btnBuscarClick()
        ' Placeholder of 28 empty values, so Rows.Add creates a row with every cell before the
        ' values are assigned.
        Dim NVenta(dgv_VColumnas - 1) As Object
        Dim rstdel As OleDb.OleDbDataReader = Nothing
        Dim Desde As Object = Nothing
        Dim Hasta As Object = Nothing
        Dim Cliente As Integer = 0
        Dim SelX As String = ""
        Dim Mdp As String = ""
        Dim Fact As String = ""
        If rbtnDia.Checked Then SelX = "D"
        If rbtnRango.Checked Then SelX = "R"
        If rbtnMes.Checked Then SelX = "M"

        If rbtnMDPTodo.Checked Then Mdp = "TDO"
        If rbtnMDPPUE.Checked Then Mdp = "PUE"
        If rbtnMDPPPD.Checked Then Mdp = "PPD"
        If rbtnFACTodo.Checked Then Fact = "T"
        If rbtnFACSi.Checked Then Fact = "S"
        If rbtnFACNo.Checked Then Fact = "N"

        ' Día sends the same date as both bounds. Mes sends the picked month date as both bounds
        ' together with code "M". Rango sends the two pickers.
        If SelX = "D" Then
            Desde = dtpFechaDesde.Value
            Hasta = dtpFechaDesde.Value
        ElseIf SelX = "M" Then

            Desde = dtpMes.Value
            Hasta = dtpMes.Value
        ElseIf SelX = "R" Then
            Desde = dtpFechaDesde.Value
            Hasta = dtpFechaHasta.Value
        End If

        ' An empty or non-numeric customer box sends 0.
        If IsNumeric(tbCliente.Text) Then Cliente = tbCliente.Text
        tbAplicar.Text = 0

        rstdel = mdlDefinicionesGlobales.oMantOpCaja.VentasParaNotaDeCredito(
            pBaseDeDatos, pServidor, pAlmacen, pCaja, SelX, Format(Desde, "yyyy-MM-dd"),
            Format(Hasta, "yyyy-MM-dd"), Mdp, Fact, Cliente)


        ' Both grids are cleared, but pArrProductos and the counters are kept. Lines chosen in an
        ' earlier search stay selected and are re-marked below.
        dgvVentas.Rows.Clear()
        dgvProductos.Rows.Clear()

        If rstdel.HasRows Then
            dsVenta = New DataSet
            dsVenta.Tables.Add("Ventas")
            ' DataTable.Load reads the whole result set from the reader into the table.
            dsVenta.Tables("Ventas").Load(rstdel)
            If dsVenta.Tables("Ventas").Rows.Count > 0 Then
                For Each NDatoRow As DataRow In dsVenta.Tables("Ventas").Rows
                    With dgvVentas
                        .Rows.Add(NVenta)
                        .Item(dgv_VIdVenta, .Rows.Count - 1).Value = NDatoRow("IdVentaE")
                        .Item(dgv_VFechaVenta, .Rows.Count - 1).Value = NDatoRow("Fecha de venta")
                        .Item(dgv_VAlmacen, .Rows.Count - 1).Value = NDatoRow("Almacen")
                        .Item(dgv_VCaja, .Rows.Count - 1).Value = NDatoRow("Caja")
                        .Item(dgv_VOperacion, .Rows.Count - 1).Value = NDatoRow("Operacion")
                        ' The hour is stored as "HH:mm:ss" text, not as a date value.
                        .Item(dgv_VHoraVenta, .Rows.Count - 1).Value = Format(CDate(NDatoRow("Hora de venta")), "HH:mm:ss")
                        .Item(dgv_VOrdenDeCompra, .Rows.Count - 1).Value = NDatoRow("OrdenDeCompra")
                        .Item(dgv_VCliente, .Rows.Count - 1).Value = NDatoRow("Cliente")
                        ' The customer name is joined with its capital regime. The outer Trim
                        ' drops the trailing space when the regime is empty.
                        .Item(dgv_VClienteNombre, .Rows.Count - 1).Value = Trim(NDatoRow("ClienteNombre").ToString.Trim & " " & NDatoRow("RegimenDeCapital").ToString.Trim)
                        .Item(dgv_VMetodoDePago, .Rows.Count - 1).Value = NDatoRow("MetodoDePago")
                        .Item(dgv_VFormaDePago, .Rows.Count - 1).Value = NDatoRow("FormaDePago")
                        .Item(dgv_VVentaACredito, .Rows.Count - 1).Value = NDatoRow("ImporteVentaMN") - NDatoRow("AnticipoMN")
                        .Item(dgv_VImporteDeVenta, .Rows.Count - 1).Value = NDatoRow("ImporteVentaMN")
                        .Item(dgv_VImportePagado, .Rows.Count - 1).Value = NDatoRow("PagadoMN")
                        .Item(dgv_VCambio, .Rows.Count - 1).Value = NDatoRow("CambioMN")
                        .Item(dgv_VVendedor, .Rows.Count - 1).Value = NDatoRow("Vendedor")
                        .Item(dgv_VVendedorNombre, .Rows.Count - 1).Value = NDatoRow("VendedorNombre")
                        .Item(dgv_VVersionFactura, .Rows.Count - 1).Value = NDatoRow("VersionDeFactura")
                        .Item(dgv_VLetraFactura, .Rows.Count - 1).Value = NDatoRow("Letra de factura")
                        .Item(dgv_VNumeroFactura, .Rows.Count - 1).Value = NDatoRow("Numero de factura")
                        .Item(dgv_VFechaFactura, .Rows.Count - 1).Value = NDatoRow("Fecha de factura")
                        .Item(dgv_VPiezasVendidas, .Rows.Count - 1).Value = NDatoRow("PiezasVendidas")
                        .Item(dgv_VCantidadDevuelta, .Rows.Count - 1).Value = NDatoRow("PiezasDevueltas")
                        .Item(dgv_VUsuario, .Rows.Count - 1).Value = NDatoRow("Usuario")
                        .Item(dgv_VVerProductos, .Rows.Count - 1).Value = ""
                    End With
                Next
            End If

            If Not rstdel.IsClosed Then rstdel.Close()
        Else
            rstdel.Close()
        End If
        ' Sold 4 with 4 returned is coloured as complete with code "C". Sold 4 with 1 returned is
        ' partial with "P". Sales with nothing returned keep the default colours and an empty
        ' code.
        For Each NDatoRow As DataGridViewRow In dgvVentas.Rows
            If NDatoRow.Cells(dgv_VPiezasVendidas).Value = NDatoRow.Cells(dgv_VCantidadDevuelta).Value Then
                NDatoRow.DefaultCellStyle.BackColor = VentaNDCCompletaBC
                NDatoRow.DefaultCellStyle.ForeColor = VentaNDCCompletaFC
                NDatoRow.Cells(dgv_VColor).Value = "C"
            ElseIf (NDatoRow.Cells(dgv_VCantidadDevuelta).Value > 0 And
                   NDatoRow.Cells(dgv_VCantidadDevuelta).Value < NDatoRow.Cells(dgv_VPiezasVendidas).Value) Then
                NDatoRow.DefaultCellStyle.BackColor = VentaNDCParcialBC
                NDatoRow.DefaultCellStyle.ForeColor = VentaNDCParcialFC
                NDatoRow.Cells(dgv_VColor).Value = "P"
            ElseIf NDatoRow.Cells(dgv_VCantidadDevuelta).Value = 0 Then
            End If
        Next

        ' Any sale whose id is in slot 0 of the selection gets the temporary colours and code "T",
        ' overriding "C" or "P". The inner loop stops at the first match.
        If Not IsNothing(pArrProductos) Then
            For Each NDatoRow As DataGridViewRow In dgvVentas.Rows
                For col As Integer = 0 To UBound(pArrProductos, 2)
                    If pArrProductos(0, col) = NDatoRow.Cells(0).Value Then
                        NDatoRow.DefaultCellStyle.BackColor = VentaNDCTemporalBC
                        NDatoRow.DefaultCellStyle.ForeColor = VentaNDCTemporalFC
                        NDatoRow.Cells(dgv_VColor).Value = "T"
                        Exit For
                    End If
                Next
            Next
        End If


        dgvVentas.AutoResizeColumns()
        dgvVentas.Refresh()

        ' Both dates are saved whatever the period mode, so switching modes later still restores
        ' sensible dates.
        Call SaveSetting("AVI7", "NDC", "FD", dtpFechaDesde.Value)
        Call SaveSetting("AVI7", "NDC", "FH", dtpFechaHasta.Value)
        Call SaveSetting("AVI7", "NDC", "SELX", SelX)
        Call SaveSetting("AVI7", "NDC", "MDP", Mdp)
        Call SaveSetting("AVI7", "NDC", "FAC", Fact)

    End Sub
    ''' <summary>
    ''' Opens the shared search form on the customer table, with its key, description and photo
    ''' fields. A positive record fills the number, which also updates pCliente through TextChanged,
    ''' and the name.
    ''' </summary>
    Private Sub btnBuscarClienteClick()
        Dim frmBuscar As New frmBuscar
        With frmBuscar
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"
            ' ShowDialog fails on a form that is already visible, so it is hidden first.
            .Visible = False
            .ShowDialog(Me)
            Try
                If IsNumeric(.UcBuscar1.Registro) AndAlso
                        .UcBuscar1.Registro > 0 Then
                    tbCliente.Text = .UcBuscar1.Registro
                    tbClienteNombre.Text = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                tbCliente.Text = ""
                tbClienteNombre.Text = ""
            End Try
        End With
        frmBuscar.Dispose()
    End Sub
    ''' <summary>
    ''' Must be called by the host after the connection, DGyCP and Almacen properties are set.
    ''' pCargando stays True while the combos and grid columns are built, and Día is the initial
    ''' period mode.
    ''' </summary>
    Sub InicializarControl()
        'Carga los items en los combos
        pCargando = True
        Call LlenarCombos()
        Call CrearDefinicionGridVentas()
        Call CrearDefinicionGridProductos()
        rbtnDia.Checked = True
        pCargando = False
    End Sub
    ''' <summary>
    ''' Without an "Almacenes" table nothing is bound and the tills are not loaded. With an empty
    ''' table the combo stays unbound.
    ''' </summary>
    Private Sub LlenarCombos()
        If pDGyCP.Tables.Contains("Almacenes") Then
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                cmbAlmacen.DataSource = pDGyCP.Tables("Almacenes")
                cmbAlmacen.ValueMember = "Almacen"
                cmbAlmacen.DisplayMember = "Nombre"
            End If
            ' Selects the caller's store. If no store has that value, the index stays -1 and
            ' LlenaComboCajas loads nothing.
            cmbAlmacen.SelectedValue = pAlmacen
            Call LlenaComboCajas()
        End If

    End Sub
    ''' <summary>
    ''' Loads the tills for pAlmacen, the caller's store, only when some store is selected. The
    ''' "Caja" and "Descripcion" columns feed the combo.
    ''' </summary>
    Private Sub LlenaComboCajas()
        If cmbAlmacen.SelectedIndex >= 0 Then
            Dim dr As OleDb.OleDbDataReader = Nothing
            dr = mdlDefinicionesGlobales.oMantCajas.ConsultaCajasPorAlmacen(pBaseDeDatos, pServidor, pAlmacen)
            If dr.HasRows Then
                dsCajas.Tables.Add("Cajas")
                dsCajas.Tables("Cajas").Load(dr)
                cmbCaja.DataSource = dsCajas.Tables("Cajas")
                cmbCaja.ValueMember = "Caja"
                cmbCaja.DisplayMember = "Descripcion"
            End If
            If Not dr.IsClosed Then dr.Close()

        End If
    End Sub
    ''' <summary>
    ''' Subtracts one line's figures from the footer totals. 3 articles, 5.000 units and 602.50
    ''' minus 1, 2.000 and 241.00 gives 2, 3.000 and 361.50.
    ''' </summary>
    Private Sub RestarValoresSeleccionados(NArticulos As Integer, NCantidad As Decimal, NImporte As Decimal)
        Dim TArticulos As Integer = 0
        Dim TCantidad As Decimal = 0
        Dim TImporte As Decimal = 0
        If IsNumeric(tbArticulos.Text) Then TArticulos = tbArticulos.Text
        If IsNumeric(tbCantidad.Text) Then TCantidad = tbCantidad.Text
        If IsNumeric(tbImporteSeleccionado.Text) Then TImporte = tbImporteSeleccionado.Text
        TArticulos -= NArticulos
        TCantidad -= NCantidad
        TImporte -= NImporte
        tbArticulos.Text = Format(TArticulos, "###,###,###,##0")
        tbCantidad.Text = Format(TCantidad, "###,###,###,##0.000")
        tbImporteSeleccionado.Text = Format(TImporte, "###,###,###,##0.00")
    End Sub
    ''' <summary>
    ''' Adds up the paid amount of every sale row whose background is Color.Green. Color equality
    ''' also compares how a colour was created, so an equal ARGB value built another way does not
    ''' match.
    ''' </summary>
    Private Sub SumarImportePagado()
        Dim ImportePagado As Decimal = 0
        For Each RenCol As DataGridViewRow In dgvVentas.Rows
            If RenCol.DefaultCellStyle.BackColor = Color.Green Then
                If IsNumeric(RenCol.Cells(dgv_VImportePagado).Value) Then
                    ImportePagado += RenCol.Cells(dgv_VImportePagado).Value
                End If
            End If
        Next
        tbImportePagado.Text = Format(ImportePagado, "###,###,###,##0.00")
    End Sub
    ''' <summary>
    ''' Mirror of RestarValoresSeleccionados: it parses the three footer boxes, adds the line's
    ''' figures, and writes them back with the same formats.
    ''' </summary>
    Private Sub SumarValoresSeleccionados(NArticulos As Integer, NCantidad As Decimal, NImporte As Decimal)
        Dim TArticulos As Decimal = 0
        Dim TCantidad As Decimal = 0
        Dim TImporte As Decimal = 0
        If IsNumeric(tbArticulos.Text) Then TArticulos = tbArticulos.Text
        If IsNumeric(tbCantidad.Text) Then TCantidad = tbCantidad.Text
        If IsNumeric(tbImporteSeleccionado.Text) Then TImporte = tbImporteSeleccionado.Text
        TArticulos += NArticulos
        TCantidad += NCantidad
        TImporte += NImporte
        tbArticulos.Text = Format(TArticulos, "###,###,###,##0")
        tbCantidad.Text = Format(TCantidad, "###,###,###,##0.000")
        tbImporteSeleccionado.Text = Format(TImporte, "###,###,###,##0.00")
    End Sub
    ''' <summary>
    ''' Loads the sale's lines into dgvProductos. If the sale row is green, it then overlays the
    ''' quantities chosen in this session. Finally, every other line whose sold quantity already
    ''' equals its returned quantity is locked.
    ''' </summary>
    Private Sub VerProductos(ByVal IdVenta As Integer)
        Dim NDato(dgv_PColumnas - 1) As Object
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim TieneSeleccion As Boolean = False
        ' The check uses the row recorded by RowEnter, which is the clicked sale row.
        If dgvVentas.Rows(pRenglonV).DefaultCellStyle.BackColor = Color.Green Then
            TieneSeleccion = True
        End If
        dr = mdlDefinicionesGlobales.oMantOpCaja.DatosVentaDetalle(pBaseDeDatos, pServidor, IdVenta)
        dgvProductos.Rows.Clear()
        If dr.HasRows Then
            dsProducto = New DataSet
            dsProducto.Tables.Add("Productos")
            dsProducto.Tables("Productos").Load(dr)
            If dsProducto.Tables("Productos").Rows.Count > 0 Then
                For Each NDatoRow As DataRow In dsProducto.Tables("Productos").Rows
                    With dgvProductos
                        .Rows.Add(NDato)
                        .Item(dgv_PIdVentaE, .Rows.Count - 1).Value = NDatoRow("IdVentaE")
                        .Item(dgv_PIdVentaD, .Rows.Count - 1).Value = NDatoRow("IdVentaD")
                        .Item(dgv_PClaveProdServ, .Rows.Count - 1).Value = NDatoRow("ClaveProdServ").ToString.Trim
                        .Item(dgv_PProducto, .Rows.Count - 1).Value = NDatoRow("Producto").ToString.Trim
                        .Item(dgv_PDescripcion, .Rows.Count - 1).Value = NDatoRow("Descripcion").ToString.Trim
                        .Item(dgv_PCantidad, .Rows.Count - 1).Value = NDatoRow("Cantidad")
                        .Item(dgv_PCantidadDevuelta, .Rows.Count - 1).Value = NDatoRow("PiezasDCliente")
                        .Item(dgv_PClaveUnidad, .Rows.Count - 1).Value = NDatoRow("ClaveUnidad")
                        .Item(dgv_PMoneda, .Rows.Count - 1).Value = NDatoRow("Moneda")
                        .Item(dgv_PPrecioFinal, .Rows.Count - 1).Value = NDatoRow("PrecioFinal")
                        .Item(dgv_PPorcentajeDeDescuento, .Rows.Count - 1).Value = NDatoRow("PorcentajeDescuento")
                        .Item(dgv_PImporteDeVenta, .Rows.Count - 1).Value = NDatoRow("ImporteVenta")
                        .Item(dgv_PListaDePrecios, .Rows.Count - 1).Value = NDatoRow("Lista de precios")
                        .Item(dgv_PNumeroDeSerie, .Rows.Count - 1).Value = NDatoRow("Numero de serie").ToString.Trim
                        .Item(dgv_PCuentaPredial, .Rows.Count - 1).Value = NDatoRow("CuentaPredial").ToString.Trim
                    End With
                Next
            End If

            If Not dr.IsClosed Then dr.Close()
        End If

        If TieneSeleccion Then
            For Each NDatoRow As DataGridViewRow In dgvProductos.Rows
                ' A line matches a selection entry only when both the sale id and the detail id
                ' agree. It then shows the chosen quantity from slot 6 in green.
                For ren As Integer = 0 To UBound(pArrProductos, 2)
                    If pArrProductos(0, ren) = NDatoRow.Cells(0).Value And
                        pArrProductos(1, ren) = NDatoRow.Cells(1).Value Then
                        NDatoRow.Cells(6).Value = pArrProductos(6, ren)
                        NDatoRow.DefaultCellStyle.BackColor = Color.Green
                        NDatoRow.DefaultCellStyle.ForeColor = Color.Yellow
                    End If
                Next
            Next
        End If
        ' Detecetar si la cantidad maxima a devolver es igual a la cantidad devuelta, entonces se pintan de naranja los renglones
        For Each NDatoRow As DataGridViewRow In dgvProductos.Rows
            If Not NDatoRow.DefaultCellStyle.BackColor = Color.Green Then
                ' Sold 2 with 2 returned is painted OrangeRed, which the click handler refuses to
                ' edit. Sold 2 with 0 returned keeps the default colours.
                If NDatoRow.Cells(5).Value = NDatoRow.Cells(6).Value Then
                    NDatoRow.DefaultCellStyle.BackColor = Color.OrangeRed
                    NDatoRow.DefaultCellStyle.ForeColor = Color.Yellow
                End If
            End If
        Next
        dgvProductos.AutoResizeColumns()
    End Sub
End Class
