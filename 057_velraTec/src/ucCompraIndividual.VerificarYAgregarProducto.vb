Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    Private Function VerificaHabilitarBotonAgregaYBorraTodo() As Boolean
        Dim bHabilita As Boolean = False
        ' While the control is flagged as loading, the buttons stay disabled and no field is read.
        If Me.Cargando = True Then Return bHabilita
        Dim xIdProveedor As Integer = 0
        Dim xTipoDeDocto As String = Nothing
        Dim xRemision As String = Nothing
        Dim xFactura As Object = Nothing
        Dim xNFactura As Object = Nothing
        Dim xMoneda As String = Nothing
        Dim dTipoCambio As Decimal = 0D
        ' A non-numeric supplier leaves the id at 0, which fails the "> 0" test below.
        If IsNumeric(tbProveedor.Text) Then xIdProveedor = tbProveedor.Text
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then xTipoDeDocto = cmbTipoDeDocumento.SelectedValue
        ' Invoices ("F") are identified by series and number, and every other document type by the
        ' remision field. Only the fields for the chosen type are read, and a blank field stays
        ' Nothing.
        If xTipoDeDocto = "F" Then
            If tbSFactura.Text.Trim.Length > 0 Then xFactura = tbSFactura.Text.Trim
            If tbNFactura.Text.Trim.Length > 0 Then xNFactura = tbNFactura.Text.Trim
        Else
            If tbRemision.Text.Trim.Length > 0 Then xRemision = tbRemision.Text
        End If
        ' With national currency checked, the currency comes from the fixed text box. Otherwise it
        ' comes from the combo's value, and nothing is taken when no item is selected.
        If chbMonedaNacional.Checked = True Then
            xMoneda = tbMonedaNacional.Text
        Else
            If cmbMoneda.SelectedIndex >= 0 Then xMoneda = cmbMoneda.SelectedValue
        End If
        If IsNumeric(tbTipoCambio.Text) Then dTipoCambio = tbTipoCambio.Text
        ' A blank field left as Nothing fails the > "" test. An invoice needs only one of series
        ' or number, while other documents need the remision. Supplier, currency and a positive
        ' exchange rate are required for either type.
        If xTipoDeDocto = "F" Then
            If xIdProveedor > 0 And xTipoDeDocto > "" And (xFactura > "" Or xNFactura > "") And xMoneda > "" And dTipoCambio > 0D Then bHabilita = True
        Else
            If xIdProveedor > 0 And xTipoDeDocto > "" And xRemision > "" And xMoneda > "" And dTipoCambio > 0D Then bHabilita = True
        End If
        Return bHabilita
    End Function

    ''' <summary>
    ''' Returns True when no purchase order number is typed. With an order, it loads the order's
    ''' rows and compares the supplier of its made-to-order products with the document's supplier.
    ''' It returns False only when the supplier is missing or does not match.
    ''' </summary>
    Private Function VerificaSiEsProductoSobrePedido() As Boolean
        Dim bPuedeContinuar As Boolean = True
        Dim xPedido As Integer = 0
        If IsNumeric(tbOrdenDeCompra.Text) Then xPedido = tbOrdenDeCompra.Text
        If xPedido > 0 Then
            Dim bDatosRec As OleDb.OleDbDataReader = Nothing
            Dim dRows() As System.Data.DataRow = Nothing
            Dim xProveedorOC As Integer = 0
            Dim xIdProveedor As Integer = 0
            If IsNumeric(tbProveedor.Text) Then xIdProveedor = tbProveedor.Text
            ' The supplier must be known before the order is queried, so a missing one stops here
            ' with a message.
            If xIdProveedor = 0 Then
                MsgBox("Es necesario ingresar el proveedor de la Nota/Factura/Remision para verificar contra el proveedor de la Orden de compra.", MsgBoxStyle.Information, "PROVEEDOR COMPRA")
                bPuedeContinuar = False
            End If
            If bPuedeContinuar = True Then
                bDatosRec = oMantPedidos.ConsultaPedidoCompletoConPrecioVenta(pBaseDeDatos, pServidor, xPedido)
                If bDatosRec.HasRows = True Then
                    ' Any "Productos" table from an earlier order is dropped first, because
                    ' Tables.Add would fail on a duplicate name.
                    If dsPEDIDO.Tables.Contains("Productos") = True Then dsPEDIDO.Tables.Remove("Productos")
                    dsPEDIDO.Tables.Add("Productos")
                    dsPEDIDO.Tables("Productos").Load(bDatosRec)
                    If dsPEDIDO.Tables.Contains("Productos") = True Then
                        If dsPEDIDO.Tables("Productos").Rows.Count > 0 Then
                            Dim xtdt As DataTable = dsPEDIDO.Tables("Productos").Clone
                            ' Concatenating True yields the filter "ProductoSobrePedido=True",
                            ' which keeps only made-to-order rows. If there are none, nothing is
                            ' compared and the function still returns True.
                            dRows = dsPEDIDO.Tables("Productos").Select("ProductoSobrePedido=" & True)
                            If dRows.Count > 0 Then
                                ' Only the first matching row's supplier is compared, for example
                                ' supplier 15 on the order against 15 typed on the document.
                                xProveedorOC = dRows.ElementAt(0)("Proveedor")
                                ' On a mismatch the order field is reopened for correction and the
                                ' order grid panel is hidden. On a match the field is locked and
                                ' the panel shows the order's products.
                                If xIdProveedor <> xProveedorOC Then
                                    MsgBox("El proveedor de la Orden de compra no coincide con el proveedor del documento. Verifique.", MsgBoxStyle.Critical, "PROVEEDORES NO COINCIDENTES")
                                    Me.tbOrdenDeCompra.Enabled = True
                                    Me.scGridsDeProductos.Panel1Collapsed = True
                                    bPuedeContinuar = False
                                Else
                                    Me.tbOrdenDeCompra.Enabled = False
                                    scGridsDeProductos.Panel1Collapsed = False
                                    LlenaGridProductosOC(dsPEDIDO)

                                End If
                            End If
                        End If
                    End If
                End If
                bDatosRec.Close()
            End If
        End If
        Return bPuedeContinuar
    End Function

    ''' <summary>
    ''' Checks the warehouse catalogs (NAV, ZNA, ANA) in order and stops at the first one that
    ''' exists but is empty, so at most one message appears. A catalog absent from pDGyCP is not
    ''' treated as an error.
    ''' </summary>
    Private Function VerificarExistenciaDeInformacionBase() As Boolean
        Dim bContinua As Boolean = True
        If pDGyCP.Tables.Contains("NAV") = True Then
            If pDGyCP.Tables("NAV").Rows.Count = 0 Then
                MsgBox("Debe especificar información de NAVES de almacenaje, para poder utilizar el programa correctamente.", MsgBoxStyle.Information, "NAVES")
                bContinua = False
            End If
        End If
        If bContinua = True Then
            If pDGyCP.Tables.Contains("ZNA") = True Then
                If pDGyCP.Tables("ZNA").Rows.Count = 0 Then
                    MsgBox("Debe especificar información de ZONAS de almacenaje, para poder utilizar el programa correctamente.", MsgBoxStyle.Information, "ZONAS")
                    bContinua = False
                End If
            End If
        End If
        If bContinua = True Then
            If pDGyCP.Tables.Contains("ANA") = True Then
                If pDGyCP.Tables("ANA").Rows.Count = 0 Then
                    MsgBox("Debe especificar información de ANAQUELES de almacenaje, para poder utilizar el programa correctamente.", MsgBoxStyle.Information, "ANAQUELES")
                    bContinua = False
                End If
            End If
        End If
        Return bContinua
    End Function

    ''' <summary>
    ''' Reloads a combo's list from the database, chosen by the pressed button's name. Only
    ''' btnTipoDeMoneda is handled, and any other button does nothing.
    ''' </summary>
    Private Sub ActualizaInformacionDelCombo(ByVal Boton As Button)
        Dim nDataSet As New DataSet
        Dim bDatosRec As OleDb.OleDbDataReader = Nothing
        Dim xSeleccionado As Object = Nothing
        Dim oArchivosXML As New clsArchivosXML.clsProcesarArchivosXML()
        Select Case Boton.Name
            Case "btnTipoDeMoneda"
                ' The selected index is saved so the same position can be restored after the combo
                ' is refilled.
                xSeleccionado = cmbMoneda.SelectedIndex
                ' The cached XML file and the old table are removed before the fresh query result
                ' is loaded and written back to XML.
                oArchivosXML.BorrarArchivoXML("TdeMSAT")
                oArchivosXML.BorrarDataTable(pDGyCP, "TdeMSAT")
                bDatosRec = oConsTDM.ConsultaTiposDeMonedaPorDescripcion(pBaseDeDatos, pServidor)
                If bDatosRec.HasRows = True Then
                    pDGyCP.Tables.Add("TdeMSAT")
                    pDGyCP.Tables("TdeMSAT").Load(bDatosRec)
                End If
                bDatosRec.Close()
                ' The combo is refilled even when the query returned no rows, because the fill and
                ' XML steps sit outside the HasRows check.
                oProcGenerales.LlenarComboDS(Me.cmbMoneda, pDGyCP.Tables("TdeMSAT"), "Descripcion", "Moneda")
                oArchivosXML.CrearArchivoXML(pDGyCP, "TdeMSAT")
                cmbMoneda.SelectedIndex = xSeleccionado
        End Select
    End Sub

    ''' <summary>
    ''' Collects the header data and registers the purchase on the first product. It then opens the
    ''' capture dialog and, when the dialog reports "A", adds a product row with its tax totals. It
    ''' also marks the matching retained and transferred taxes in the tax grids and records
    ''' per-product tax detail rows.
    ''' </summary>
    Private Sub AgregarProducto()
        Dim xTipoDeDocto As String = Nothing
        Dim xTipoCambio As Decimal = 0D
        Dim xMoneda As String = Nothing
        Dim xTipoMoneda As String = Nothing
        Dim xOrdenCompra As Object = Nothing
        Dim bImpuestosIncluidos As Boolean = False
        If IsNumeric(tbIdCompraE.Text) Then IdCompraE = tbIdCompraE.Text
        If IsNumeric(tbOrdenDeCompra.Text) Then xOrdenCompra = tbOrdenDeCompra.Text
        ' Any type other than "F" leaves xTipoDeDocto as Nothing, which selects the remision/nota
        ' dialog title below.
        If cmbTipoDeDocumento.SelectedValue = "F" Then xTipoDeDocto = "F"
        If IsNumeric(tbTipoCambio.Text) Then xTipoCambio = tbTipoCambio.Text
        ' For national currency the name comes from the text box and the type is fixed to "Peso
        ' Mexicano". For foreign currency the combo's display text and its selected value are
        ' used.
        If chbMonedaNacional.Checked = True Then
            xMoneda = tbMonedaNacional.Text
            xTipoMoneda = "Peso Mexicano"
        Else
            If cmbMoneda.SelectedIndex >= 0 Then xMoneda = cmbMoneda.Text.Trim
            If cmbMoneda.SelectedIndex >= 0 Then xTipoMoneda = cmbMoneda.SelectedValue
        End If
        If Me.rbtnImpuestosIncluidos.Checked = True Then
            bImpuestosIncluidos = True
        End If
        ' The purchase header is created only once, when the first product is added. Its id is
        ' kept in pIdCompraE and shown, and later products reuse it.
        If pIdCompraE = 0 Then
            pIdCompraE = RegistrarCompra()
            Me.tbIdCompraE.Text = pIdCompraE
            Me.tbIdCompraE.Refresh()
        End If
        Dim DialogoDeProducto As New frmCapturarProducto
        DialogoDeProducto.Text = IIf(xTipoDeDocto = "F", "Captura de productos [Factura]", "Captura de productos [Remision/Nota/Inventario/Traspaso]")
        ' All properties are set before InicializarControl, and Producto is cleared only after
        ' initialization.
        DialogoDeProducto.UcProducto1.ProcesoDeOperacion = 2
        DialogoDeProducto.UcProducto1.SRV = pServidor
        DialogoDeProducto.UcProducto1.BDD = pBaseDeDatos
        DialogoDeProducto.UcProducto1.AlmacenCompra = pAlmacenCompra
        DialogoDeProducto.UcProducto1.IdCompraE = pIdCompraE
        DialogoDeProducto.UcProducto1.Moneda = xMoneda
        DialogoDeProducto.UcProducto1.TipoDeCambio = xTipoCambio
        DialogoDeProducto.UcProducto1.TipoMoneda = xTipoMoneda
        DialogoDeProducto.UcProducto1.DGyCP = pDGyCP
        DialogoDeProducto.UcProducto1.FormaDeIngreso = "C"
        DialogoDeProducto.UcProducto1.ImpuestosIncluidos = bImpuestosIncluidos
        DialogoDeProducto.UcProducto1.OrdenDeCompra = xOrdenCompra
        DialogoDeProducto.UcProducto1.NombreDeUsuario = pNombreDeUsuario
        DialogoDeProducto.UcProducto1.InicializarControl()
        DialogoDeProducto.UcProducto1.Producto = ""
        DialogoDeProducto.StartPosition = FormStartPosition.CenterScreen
        DialogoDeProducto.WindowState = FormWindowState.Normal
        DialogoDeProducto.ShowDialog(Me)
        ' Only an "A" result adds a row; any other exit just returns focus to the add button.
        If DialogoDeProducto.UcProducto1.Salir = "A" Then
            Dim xIdCompraD As Integer = 0
            Dim xCantidad As Decimal = 0D
            ' The row has 22 slots matching the product grid's columns. Fixed indexes and the gp_
            ' constants place each value, and slots not assigned stay Nothing.
            Dim objRow(21) As Object
            Dim xTotal As Decimal = 0D
            Dim xTotalMN As Decimal = 0D
            Dim ImpR(,) As Object = Nothing
            Dim impT(,) As Object = Nothing
            Dim SumImpRet As Decimal = 0D
            Dim SumImpRetMN As Decimal = 0D
            Dim SumImpTra As Decimal = 0D
            Dim SumImpTraMN As Decimal = 0D
            Dim xPrecioU As Decimal = 0D
            Dim xPrecioUMN As Decimal = 0D
            ' The flag stays True for all grid updates below and is reset only after the tax grids
            ' are filled.
            Me.CargandoGrid = True
            xIdCompraD = DialogoDeProducto.UcProducto1.IdCompraD
            objRow(0) = DialogoDeProducto.UcProducto1.IdCompraD
            xCantidad = DialogoDeProducto.UcProducto1.Cantidad
            objRow(2) = xCantidad
            objRow(3) = DialogoDeProducto.UcProducto1.Producto
            objRow(4) = DialogoDeProducto.UcProducto1.Descripcion
            objRow(5) = DialogoDeProducto.UcProducto1.Presentacion
            objRow(6) = DialogoDeProducto.UcProducto1.Contenido
            objRow(7) = DialogoDeProducto.UcProducto1.ClaveMedida
            xPrecioU = DialogoDeProducto.UcProducto1.PrecioUnitario
            ' The format gives 2 to 6 decimals with thousands separators, for example 12.5 becomes
            ' "12.50" and 1234.123456 becomes "1,234.123456".
            objRow(9) = Format(xPrecioU, "###,###,###,##0.00####")
            xPrecioUMN = DialogoDeProducto.UcProducto1.PrecioUnitarioMN
            objRow(10) = Format(xPrecioUMN, "###,###,###,##0.00####")
            objRow(11) = DialogoDeProducto.UcProducto1.DescuentoUnitario
            ImpR = DialogoDeProducto.UcProducto1.ImpRet
            impT = DialogoDeProducto.UcProducto1.ImpTra
            ' Retained amounts are taken as-is from column 5 of each entry, with the second
            ' dimension indexing the taxes. Both sums receive the same value, so entries of 3.20
            ' and 1.80 give 5.00 in each.
            If IsNothing(ImpR) = False Then
                For a = 0 To UBound(ImpR, 2)
                    SumImpRet = SumImpRet + ImpR(5, a)
                    SumImpRetMN = SumImpRetMN + ImpR(5, a)
                Next
            End If
            If IsNothing(impT) = False Then
                For a = 0 To UBound(impT, 2)
                    ' Each transferred tax is column 1 times column 4 as a percentage times the
                    ' quantity. For example, 10 × 16/100 × 3 gives 4.8, and both sums get the same
                    ' figure.
                    SumImpTra = SumImpTra + (impT(1, a) * (impT(4, a) / 100) * xCantidad)
                    SumImpTraMN = SumImpTraMN + (impT(1, a) * (impT(4, a) / 100) * xCantidad)
                Next
            End If
            objRow(12) = SumImpRet
            objRow(gp_ImpuestoRMN) = SumImpRetMN
            objRow(gp_ImpuestoT) = SumImpTra
            objRow(gp_ImpuestoTMN) = SumImpTraMN
            ' The line total is quantity times unit price, for example 3 × 12.50 = 37.50,
            ' formatted "37.50" with no extra decimals.
            xTotal = xCantidad * xPrecioU
            objRow(16) = Format(xTotal, "###,###,###,##0.00")
            xTotalMN = xCantidad * xPrecioUMN
            objRow(gp_TotalMN) = Format(xTotalMN, "###,###,###,##0.00")
            objRow(gp_ClaveSAT) = DialogoDeProducto.UcProducto1.ClaveSAT
            Me.dgvProductos.Rows.Add(objRow)
            ' The tax grids are reset before being marked, so only this product's taxes end up
            ' checked and visible.
            LimpiarGridsDeImpuestos()
            If IsNothing(ImpR) = False Then
                For a = 0 To UBound(ImpR, 2)
                    ' Each retention entry is matched by comparing grid column 2 with the entry's
                    ' column 7. A match is checked, gets the amount in column 11, is shown, and
                    ' adds a detail row tied to the new product's IdCompraD. Rows not checked are
                    ' hidden, and a row checked by an earlier entry is never hidden by a later
                    ' one.
                    For Each drow As DataGridViewRow In Me.dgvImpuestosR.Rows
                        If drow.Cells(2).Value = ImpR(7, a) Then
                            drow.Cells(0).Value = True
                            drow.Cells(11).Value = ImpR(5, a)
                            Me.dgvImpuestosR.Rows(drow.Index).Visible = True
                            Dim Row As Object() = New Object(7) {}
                            Row(0) = xIdCompraD
                            Row(1) = Format(xTotal, "###,###,###,##0.00")
                            Row(2) = drow.Cells(1).Value
                            Row(3) = drow.Cells(7).Value
                            Row(4) = drow.Cells(6).Value
                            Row(5) = ImpR(5, a)
                            Row(6) = drow.Cells(3).Value
                            Row(7) = ImpR(7, a)
                            Me.dgvImpRet.Rows.Add(Row)
                        ElseIf drow.Cells(0).Value = False Then
                            Me.dgvImpuestosR.Rows(drow.Index).Visible = False
                        End If
                    Next
                Next
            Else
                ' With no retentions for the product, the retention grid is emptied entirely
                ' rather than hidden row by row.
                Me.dgvImpuestosR.Rows.Clear()
            End If
            If IsNothing(impT) = False Then
                Dim xImporteM As Decimal = 0D
                Dim DblImpteM As Decimal = 0D
                For a = 0 To UBound(impT, 2)
                    For Each drow As DataGridViewRow In Me.dgvImpuestosT.Rows
                        If drow.Cells(2).Value = impT(7, a) Then
                            drow.Cells(0).Value = True
                            Me.dgvImpuestosT.Rows(drow.Index).Visible = True
                            Dim Row As Object() = New Object(7) {}
                            Row(0) = xIdCompraD
                            Row(1) = Format(xTotal, "###,###,###,##0.00")
                            Row(2) = drow.Cells(1).Value
                            Row(3) = drow.Cells(7).Value
                            Row(4) = drow.Cells(6).Value
                            ' Row(5) takes DblImpteM after CalcularImpuestos runs. The recorded
                            ' transferred amount therefore comes from that call, not from the
                            ' SumImpTra figure placed in the product row.
                            Call CalcularImpuestos(xIdCompraD, drow.Cells(7).Value, drow.Cells(6).Value, xImporteM, DblImpteM)
                            Row(5) = DblImpteM
                            Row(6) = drow.Cells(3).Value
                            Row(7) = impT(7, a)
                            Me.dgvImpTra.Rows.Add(Row)
                        ElseIf drow.Cells(0).Value = False Then
                            Me.dgvImpuestosT.Rows(drow.Index).Visible = False
                        End If
                    Next
                Next
            Else
                Me.dgvImpuestosT.Rows.Clear()
            End If
            Me.CargandoGrid = False
            Me.dgvProductos.AutoResizeColumns()
            ' Document totals are recalculated only after the product row and all tax rows are in
            ' place.
            Call SumarizaDetalleDeProductos(Me.dgvProductos)
            ' The grid scrolls to the end and leaves only the newly added last row selected.
            Me.dgvProductos.FirstDisplayedScrollingRowIndex = Me.dgvProductos.Rows.Count - 1
            Me.dgvProductos.ClearSelection()
            Me.dgvProductos.CurrentRow.Selected = False
            Me.dgvProductos.Rows(Me.dgvProductos.Rows.Count - 1).Selected = True
        End If
        DialogoDeProducto.Dispose()
        DialogoDeProducto = Nothing
        ' Focus returns to the add button so the next product can be captured straight away.
        Me.btnAgregarProducto.Select()
        Me.btnAgregarProducto.Focus()
    End Sub

    ''' <summary>
    ''' Writes one field into the last column of the 2-D transfer array, so the caller must grow the
    ''' array by one column before filling a new tax. Unknown field names are ignored.
    ''' </summary>
    Private Sub AgregarTrasladoAlArray(ByRef ArrImpTra(,) As Object, ByVal Campo As String, ByVal Valor As Object)
        Select Case Campo
            Case "Base"
                ArrImpTra(0, UBound(ArrImpTra, 2)) = Valor
            Case "Impuesto"
                ArrImpTra(1, UBound(ArrImpTra, 2)) = Valor
            Case "TipoFactor"
                ArrImpTra(2, UBound(ArrImpTra, 2)) = Valor
            Case "TasaOCuota"
                ' Only a rate strictly between 0 and 1 is stored, scaled to a percentage, so 0.16
                ' becomes 16. A value of 0 or of 1 or more leaves the slot untouched.
                If Valor > 0 And Valor < 1 Then
                    Valor = Valor * 100
                    ArrImpTra(3, UBound(ArrImpTra, 2)) = Valor
                End If
            Case "Importe"
                ArrImpTra(4, UBound(ArrImpTra, 2)) = Valor
            Case "Secuencia"
                ArrImpTra(5, UBound(ArrImpTra, 2)) = Valor
        End Select
    End Sub

    ''' <summary>
    ''' Stores the UUID in the last element of the one-dimensional array, which the caller must have
    ''' grown beforehand. Any field other than "UUID" is ignored.
    ''' </summary>
    Private Sub AgregarUUIDAlArray(ByRef ArrUUID() As Object, ByVal Campo As String, ByVal Valor As Object)
        Select Case Campo
            Case "UUID"
                ArrUUID(UBound(ArrUUID, 1)) = Valor
        End Select
    End Sub

    ''' <summary>
    ''' Fills one of the 11 fields (rows 0 to 10) of the newest concept, which is the last column of
    ''' the array. The caller adds the column before setting fields, and unknown field names are
    ''' ignored.
    ''' </summary>
    Private Sub AgregarValorAlArray(ByRef ArrConcepto(,) As Object, ByVal Campo As String, ByVal Valor As Object)
        Select Case Campo
            Case "ClaveProdServ"
                ArrConcepto(0, UBound(ArrConcepto, 2)) = Valor
            Case "NoIdentificacion"
                ArrConcepto(1, UBound(ArrConcepto, 2)) = Valor
            Case "Cantidad"
                ArrConcepto(2, UBound(ArrConcepto, 2)) = Valor
            Case "ClaveUnidad"
                ArrConcepto(3, UBound(ArrConcepto, 2)) = Valor
            Case "Unidad"
                ArrConcepto(4, UBound(ArrConcepto, 2)) = Valor
            Case "Descripcion"
                ArrConcepto(5, UBound(ArrConcepto, 2)) = Valor
            Case "ValorUnitario"
                ArrConcepto(6, UBound(ArrConcepto, 2)) = Valor
            Case "Importe"
                ArrConcepto(7, UBound(ArrConcepto, 2)) = Valor
            Case "Descuento"
                ArrConcepto(8, UBound(ArrConcepto, 2)) = Valor
            Case "ObjetoImp"
                ArrConcepto(9, UBound(ArrConcepto, 2)) = Valor
            Case "Secuencia"
                ArrConcepto(10, UBound(ArrConcepto, 2)) = Valor
        End Select
    End Sub
End Class
