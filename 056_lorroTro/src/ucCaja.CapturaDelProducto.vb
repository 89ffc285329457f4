Partial Public Class ucCaja
    Inherits UserControl

    ''' <summary>
    ''' Adds or updates one sale line in dgvCaja from a product code. The code is looked up
    ''' first; if nothing is found, a search dialog opens and the lookup runs again by the
    ''' chosen purchase ids or code. A product with no ClaveProdServ is refused. Otherwise the
    ''' row is placed and numbered, and the product's flags are copied into class fields and
    ''' grid cells. The sale then goes one of two ways: the line is priced at once with quantity
    ''' 1, or tbProcesoDeCaptura is set to the next step (1 description, 2 quantity, 3 price)
    ''' and tbCaptura is prepared for it. The kit sub-product dialog can come in between.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelProducto(ByVal Producto As String)
        dsInformacion = Nothing
        ' These locals are reset to zero or Nothing on every call, so no price, tax or
        ' discount from the previous product carries into the values handed to
        ' ArmaEstructuraParaMostrarPrecioDeVenta and MuevePreciosYTotales.
        Dim cCliente As Integer = 0
        Dim cNoDecimales As Integer = 0
        Dim cTipoDeFormato As Integer = 0
        Dim cSubTotal As Decimal = 0.0
        Dim cImpRet As Decimal = 0.0
        Dim cImpTras As Decimal = 0.0
        Dim cTotal As Decimal = 0.0
        Dim CSubTotalMN As Decimal = 0.0
        Dim CImpRetMN As Decimal = 0.0
        Dim CImpTrasMN As Decimal = 0.0
        Dim CTotalMN As Decimal = 0.0
        Dim cValorEnPuntosVenta As Decimal = 0.0
        Dim cPrecioFijo As Decimal = 0.0
        Dim cPrecioFijoMN As Decimal = 0.0
        Dim npd As Decimal = 0.0
        Dim cPrecioConListaDPP As Decimal = 0.0
        Dim cPrecioConListaDPPMN As Decimal = 0.0
        Dim CantidadXP As Decimal = 0.0
        Dim cDescuentoUtilizado As Decimal = 0.0
        Dim cDescuentoUtilizadoMN As Decimal = 0.0
        Dim cDetallesImpRet(,) As Object = Nothing
        Dim cDetallesImpTra(,) As Object = Nothing
        Dim cPrecioConvertido As Decimal = 0.0
        Dim IdCompraE As Integer = 0
        Dim IdCompraD As Integer = 0

        ' The wait cursor is put back to default at the end of the method.
        Me.Cursor = Cursors.WaitCursor

        ' In this method btnCancelar is re-enabled only on the path that prices the line
        ' immediately, and on the refusal of a product with no ClaveProdServ, which also gives
        ' the quotation controls back as they were.
        Dim CotizacionHabilitada As Boolean = btnCotizacion.Enabled
        HabilitaControlesDeCotizacion(False)

        btnCancelar.Enabled = False

        ' Under implicit conversion the client text is rounded to an Integer with banker's
        ' rounding: "12.5" gives 12, "13.5" gives 14, and anything non-numeric (including
        ' empty) becomes client 0.
        If IsNumeric(tbCliente.Text) = True Then
            cCliente = tbCliente.Text
        Else
            cCliente = 0
        End If

        ' First lookup by the typed code, using the sale currency, selected exchange rate,
        ' warehouse, client and operation date, so prices come back already in the sale's
        ' terms.
        dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Producto, pMonedaVenta, pTdCSel, pAlmacen, cCliente, pFechaDeOperacion)

        Dim Opcion As String = Nothing
        Dim frmXP As frmBuscarPorProducto
        Dim exc As Exception

        ' If the result has no "Producto" table, Opcion stays Nothing and the method only
        ' resizes columns and restores the cursor.
        If dsInformacion.Tables.Contains("Producto") = True Then
            ' No match: the search dialog is seeded with the trimmed text of tbCaptura, not
            ' with the Producto parameter, and searches immediately.
            If dsInformacion.Tables("Producto").Rows.Count = 0 Then
                Opcion = Nothing
                frmXP = New frmBuscarPorProducto
                With frmXP
                    .UcBuscarXP1.Servidor = pServidor
                    .UcBuscarXP1.BaseDeDatos = pBaseDeDatos
                    .UcBuscarXP1.Almacen = pAlmacen
                    .UcBuscarXP1.CadenaDeBusqueda = CStr(tbCaptura.Text.Trim)
                    .UcBuscarXP1.NombreDeUsuario = pNombreDeUsuario
                    .UcBuscarXP1.BuscarRegistros(tbCaptura.Text.Trim)
                End With
                frmXP.StartPosition = FormStartPosition.CenterScreen
                ' Modal with this control as owner, so execution waits here until the cashier
                ' picks or closes.
                frmXP.ShowDialog(Me)
                Try
                    ' A Nothing or blank selection clears the capture box and leaves Opcion as
                    ' Nothing, so no line is added.
                    If IsNothing(frmXP.UcBuscarXP1.Producto) = False Then
                        If frmXP.UcBuscarXP1.Producto.Trim.Length = 0 Then
                            tbCaptura.Text = ""
                        Else
                            tbCaptura.Text = Trim(frmXP.UcBuscarXP1.Producto.Trim)
                            tbCaptura.Refresh()
                            IdCompraE = frmXP.UcBuscarXP1.IdCompraE
                            IdCompraD = frmXP.UcBuscarXP1.IdCompraD
                            Producto = tbCaptura.Text.Trim
                            ' Both purchase ids must be positive to look up the exact purchase
                            ' header/detail; for example IdCompraE = 5 with IdCompraD = 0
                            ' falls back to the lookup by code.
                            If IdCompraE > 0 And IdCompraD > 0 Then
                                dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, pMonedaVenta, pTdCSel, pAlmacen, cCliente, pFechaDeOperacion)
                            Else
                                dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Producto, pMonedaVenta, pTdCSel, pAlmacen, cCliente, pFechaDeOperacion)
                            End If

                            ' Only a non-empty second result sets Opcion, which is what lets
                            ' the rest of the method run.
                            If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                                Opcion = "Producto"

                                Dim reg As DataRow = dsInformacion.Tables(0).Rows(0)

                                IdCompraE = reg("IdCompraE")
                                IdCompraD = reg("IdCompraD")
                                Dim cKitArmado As Integer = reg("Kit Armado")
                                Dim cRequiereSubProducto As Integer = reg("RequiereSubProducto")
                                Dim aCantidadSubProductos As Integer = reg("CantidadSubProductos")
                            Else
                                Opcion = Nothing
                            End If
                        End If
                    Else
                        tbCaptura.Text = ""
                    End If
                Catch exc
                    Opcion = Nothing
                    MsgBox(exc.Message, MsgBoxStyle.Critical, "BUSQUEDA DEL PRODUCTO")
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                End Try
                ' The dialog is disposed once it has closed, whether or not a product was
                ' chosen or an exception was caught.
                frmXP.Dispose()
            Else
                ' The first lookup found the product, so its table is used directly.
                Opcion = "Producto"
            End If
        End If

        'CON ESTA RUTINA SE CORRE NUEVAMENTE LA FUNCION DE BUSQUEDA DE ESPECIFICACION DEL PRODUCTO. YA QUE DETERMINADO PRODUCTO PUEDE QUE EXISTA 
        'EN EL INVENTARIO (EMP01), PERO NO EN EL INVENTARIO POR ALMACEN (EMP05 o lo QUE SE DEFINA). POR LO QUE SE ACTUALIZAN EL ARREGLO,
        'EN CASO DE QUE EL PRODUCTO NO ESTE BUSCADO EL SUBPRODUCTO ESTARA VACIO

        If Opcion <> Nothing Then

            ' The tax-authority product key is required before anything touches the grid, so
            ' leaving here adds no row.
            If dsInformacion.Tables(Opcion).Rows(0)("ClaveProdServ").ToString.Trim = "" Then
                MsgBox("El producto aun no cuenta con una [Clave de Producto o Servicio] del catalogo [SATClaveProdServ]. Verifique la información en el catálogo de productos del sistema AVI7 e intentelo de nuevo.", MsgBoxStyle.Critical, "CLAVE DE PRODUCTO O SERVICIO NO ASIGNADO DESDE EL CATALOGO DEL SAT.")
                tbCaptura.Focus()
                btnCancelar.Enabled = True
                HabilitaControlesDeCotizacion(CotizacionHabilitada)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Step 0 is a fresh capture and adds or reuses a grid row. Step 5 edits the
            ' existing row at PMRenglon. Any other step leaves cNumeroDeRenglon and
            ' cNumeroDeRegistro as they were.
            If tbProcesoDeCaptura.Text = 0 Then
                If dgvCaja.Rows.Count = 0 Then
                    dgvCaja.Rows.Add()
                Else
                    ' A new row is added only when the last row has both column 1 and column
                    ' 17 filled; otherwise that incomplete last row is reused and overwritten.
                    If dgvCaja.Item(1, dgvCaja.Rows.Count - 1).Value > "" And dgvCaja.Item(17, dgvCaja.Rows.Count - 1).Value > "" Then
                        dgvCaja.Rows.Add()
                    End If

                End If
                MostrarElUltimoRegistroCapturado()

                ' The working row is always the last grid row for a fresh capture.
                cNumeroDeRenglon = dgvCaja.Rows.Count - 1
                If dgvCaja.Rows.Count = 1 Then
                    cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                Else
                    ' When the previous row's number is numeric, both branches give it plus
                    ' one. With 4 rows, if row 2 holds 2 the new number is 3 (Rows.Count - 1),
                    ' and if it holds 7 the new number is 8. A non-numeric value gives the row
                    ' index, 3.
                    If IsNumeric(dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value) Then
                        If dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value = dgvCaja.Rows.Count - 2 Then
                            cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                        Else
                            cNumeroDeRegistro = dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value + 1
                        End If
                    Else
                        cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                    End If
                End If

                ' Column 0 holds the line number that the next capture reads back through this
                ' same logic.
                dgvCaja.Item(0, dgvCaja.Rows.Count - 1).Value = cNumeroDeRegistro

            Else
                ' Editing reuses the stored line number and row index, so the line keeps its
                ' position and numbering.
                If tbProcesoDeCaptura.Text = 5 Then
                    cNumeroDeRegistro = dgvCaja.Item(0, PMRenglon).Value
                    cNumeroDeRenglon = PMRenglon
                End If
            End If
            ' The trimmed capture text is stored in UltimoProducto.
            UltimoProducto = Trim(tbCaptura.Text)

            ' A 26-by-1 price array replaces any prices from the previous product.
            ReDim ArrPrecios(25, 0)

            ' These fields are read by the later capture steps (description, quantity, price),
            ' which run in separate calls after the cashier types again.
            cMoneda = pMonedaVenta
            cTipoCambio = pTdCSel
            cPermiteFracciones = dsInformacion.Tables(Opcion).Rows(0)("Permite fracciones")
            cPermiteCambiarCantidad = dsInformacion.Tables(Opcion).Rows(0)("Permitir cambiar cantidad de producto")
            cPermiteCambiarImporte = dsInformacion.Tables(Opcion).Rows(0)("Permitir cambiar importe del producto")
            cPermiteCambiarDescripcion = dsInformacion.Tables(Opcion).Rows(0)("Permitir cambiar descripcion del producto")

            ' Each Mueve...AlGrid call writes one value into row cNumeroDeRenglon of dgvCaja.
            MueveElCampoProductoAlGrid(Producto, cNumeroDeRenglon, dgvCaja, cProducto)
            MueveClaveProdServAlGrid(dsInformacion.Tables(Opcion).Rows(0)("ClaveProdServ").ToString.Trim, cNumeroDeRenglon, dgvCaja, cClaveProdServ)
            MueveClaveUnidadAlGrid(dsInformacion.Tables(Opcion).Rows(0)("ClaveUnidad").ToString.Trim, cNumeroDeRenglon, dgvCaja, cClaveUnidad)

            ' IIf turns the database flags into 1 or 0 for the grid cells.
            MuevePermitirFraccionesAlGrid(IIf(dsInformacion.Tables(Opcion).Rows(0)("Permite fracciones"), 1, 0), cNumeroDeRenglon, dgvCaja, cPermitirFracciones)
            MueveIdCompraESeleccionadoAlGrid(dsInformacion.Tables(Opcion).Rows(0)("IdCompraE").ToString.Trim, cNumeroDeRenglon, dgvCaja, cIdCompraE)
            MueveIdCompraDSeleccionadoAlGrid(dsInformacion.Tables(Opcion).Rows(0)("IdCompraD").ToString.Trim, cNumeroDeRenglon, dgvCaja, cIdCompraD)
            MueveKitArmadoAlGrid(IIf(dsInformacion.Tables(Opcion).Rows(0)("Kit armado"), 1, 0), cNumeroDeRenglon, dgvCaja, cKitArmado)
            MueveRequiereSPAlGrid(IIf(dsInformacion.Tables(Opcion).Rows(0)("RequiereSubProducto"), 1, 0), cNumeroDeRenglon, dgvCaja, cRequiereSP)
            ' CantidadSubProductos is stored as read, so a count of 3 stays 3.
            MueveCantidadSPAlGrid(dsInformacion.Tables(Opcion).Rows(0)("CantidadSubProductos"), cNumeroDeRenglon, dgvCaja, cCantidadSP)
            MueveProductoSobrePedidoAlGrid(IIf(dsInformacion.Tables(Opcion).Rows(0)("ProductoSobrePedido"), 1, 0), cNumeroDeRenglon, dgvCaja, cProductoSobrePedido)

            ' In mode 0 the catalog description is written straight to the grid. In any other
            ' mode the cashier may be asked to edit it first.
            If ModoDeOperacion = 0 Then

                MueveLaDescripcionAlGrid(dsInformacion.Tables(Opcion).Rows(0)("Descripcion").ToString.Trim, cNumeroDeRenglon, dgvCaja, cDescripcion)

                ' If the quantity can be changed, the quantity step (or the scale) runs next;
                ' otherwise the line is priced now with quantity 1.
                If cPermiteCambiarCantidad = True Then

                    Dim MuestraCaptura As Boolean = True
                    ' A kit that requires sub-products opens the sub-product dialog first. The
                    ' dialog gets the lookup dataset and the scale's serial settings so it can
                    ' weigh components.
                    If cKitArmado = 1 AndAlso cRequiereSP = 1 Then
                        Dim frmSP As New frmCapturarSubProducto
                        With frmSP
                            .UcCapturarSubProducto1.BaseDeDatos = pBaseDeDatos
                            .UcCapturarSubProducto1.Servidor = pServidor
                            .UcCapturarSubProducto1.SubProductos = dsInformacion

                            .UcCapturarSubProducto1.UsarBascula = pUsarBascula
                            .UcCapturarSubProducto1.Puerto = pPuerto
                            .UcCapturarSubProducto1.BaudRate = pBaudRate
                            .UcCapturarSubProducto1.Datos = pDatos
                            .UcCapturarSubProducto1.Paridad = pParidad
                            .UcCapturarSubProducto1.Handshake = pHandshake

                        End With
                        frmSP.StartPosition = FormStartPosition.CenterScreen
                        frmSP.ShowDialog()

                        ' Closing the sub-product dialog without a selection cancels the whole
                        ' line: capture fields are cleared, the last grid row is blanked and
                        ' removed, and buttons and grid are re-enabled.
                        If IsNothing(frmSP.UcCapturarSubProducto1.SProductos) = True Then
                            MuestraCaptura = False
                            tbCaptura.Text = ""
                            LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                            If dgvCaja.Rows.Count > 0 Then
                                dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                                dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                            End If
                            HabilitaBotonesYGrid(True)
                        Else

                            ' The chosen sub-products are kept in ArrSubPro, which
                            ' MuevePreciosYTotales receives when the line is priced.
                            ArrSubPro = frmSP.UcCapturarSubProducto1.SProductos

                        End If
                        frmSP.Dispose()
                        frmSP = Nothing
                    End If
                    ' Step 2 tells the next keystroke handling to treat the capture text as a
                    ' quantity.
                    If MuestraCaptura = True Then
                        tbProcesoDeCaptura.Text = 2
                        ' With a scale configured, HabilitarBascula takes over quantity
                        ' capture instead of the yellow text box.
                        If pUsarBascula = True Then
                            HabilitarBascula()

                        Else
                            ' The yellow, editable capture box with its default quantity
                            ' selected lets the cashier type over it directly.
                            tbCaptura.BackColor = Color.Yellow
                            tbCaptura.Refresh()
                            tbCaptura.ReadOnly = False
                            If ModoDeOperacion = 0 Then
                                tbCaptura.Text = "1.000"
                            Else
                                tbCaptura.Text = "0.000"
                            End If
                            tbCaptura.Visible = True
                            tbCaptura.Enabled = True
                            cboPrecio.Visible = False
                            cboPrecio.Enabled = False
                            oProcGenerales.SeleccionaElTexto(tbCaptura)
                            tbCaptura.Focus()
                            tbCaptura.Refresh()
                        End If 'BANDERA DE USAR BASCULA
                    End If 'DE MUESTRACAPTURA
                Else
                    ' Quantity is fixed at 1 and the line is priced immediately, without
                    ' waiting for further input.
                    MueveCantidadAlGrid(1, cNumeroDeRenglon, dgvCaja, cCantidad)
                    Dim ListaDePrecio As String = Nothing
                    ' A numeric, non-zero tbListaDePrecios selects "LDPXPL", for example "3".
                    ' The values "0", empty or non-numeric select "LDP".
                    If IsNumeric(tbListaDePrecios.Text) = True Then
                        If tbListaDePrecios.Text <> 0 Then
                            ListaDePrecio = "LDPXPL"
                        Else
                            ListaDePrecio = "LDP"
                        End If
                    Else
                        ListaDePrecio = "LDP"
                    End If
                    If Opcion <> Nothing Then
                        ' Builds the price structure for the row, then MuevePreciosYTotales
                        ' writes prices, taxes, discounts, points and the sub-products into
                        ' it.
                        ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTdCSel, cProducto, cDescripcion, ListaDePrecio, cCantidad, 1, cNoDecimales, cTipoDeFormato, cSubTotal, cImpRet, cImpTras, cTotal, CSubTotalMN, CImpRetMN, CImpTrasMN, CTotalMN, cValorEnPuntosVenta, cPrecioFijo, cPrecioFijoMN, npd, cPrecioConListaDPP, cPrecioConListaDPPMN, CantidadXP, cDescuentoUtilizado, cDescuentoUtilizadoMN, cDetallesImpRet, cDetallesImpTra, cPrecioConvertido)
                        MuevePreciosYTotales(cSubTotal, cImpRet, cImpTras, cTotal, CSubTotalMN, CImpRetMN, CImpTrasMN, CTotalMN, cValorEnPuntosVenta, cPrecioFijo, cPrecioFijoMN, npd, cPrecioConListaDPP, cPrecioConListaDPPMN, CantidadXP, cDescuentoUtilizado, cDescuentoUtilizadoMN, cDetallesImpRet, cDetallesImpTra, ArrSubPro, cNoDecimales, cTipoDeFormato, cPrecioConvertido)
                        ' pEtiquetaXP decides whether a label is printed for the line.
                        If pEtiquetaXP = True Then
                            ImprimirEtiqueta(cProducto, cDescripcion, cCantidad, cImpRet)
                        End If
                    Else
                        MsgBox("No se ha encontrado informacion del precio. Indique el precio del producto.", MsgBoxStyle.Exclamation, "PRECIO DEL PRODUCTO")
                        tbProcesoDeCaptura.Text = 3
                        tbCaptura.Text = Format(1, "###,###,###,##0.00")
                        tbCaptura.Visible = True
                        tbCaptura.Enabled = True
                        cboPrecio.Visible = False
                        cboPrecio.Enabled = False

                        oProcGenerales.SeleccionaElTexto(tbCaptura)
                        tbCaptura.Select()
                        tbCaptura.Focus()
                    End If
                    ' Cancel is available again and the capture box is emptied for the next
                    ' product code.
                    btnCancelar.Enabled = True
                    tbCaptura.Text = ""
                End If

            Else

                'BANDERA PARA PERMITIR EL CAMBIO DE DESCRIPCION
                If cPermiteCambiarDescripcion = True Then
                    ' Step 1 means the next text entered is taken as the line's description.
                    tbProcesoDeCaptura.Text = 1
                    ' A description saved for a pending edit takes precedence. It is used
                    ' once, and the edit state is reset so the next capture starts fresh.
                    If PMActivo = True Then
                        tbCaptura.Text = PMDescripcion.Trim
                        PMActivo = False
                        PMRenglon = 0
                        PMDescripcion = ""
                    Else
                        ' Otherwise the catalog description is offered as the starting text.
                        tbCaptura.Text = dsInformacion.Tables(Opcion).Rows(0)("Descripcion").ToString.Trim
                    End If
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                    tbCaptura.Select()
                    tbCaptura.Focus()
                Else
                    ' The description cannot be changed, so it goes to the grid and the flow
                    ' matches mode 0: kit dialog, then quantity.
                    MueveLaDescripcionAlGrid(dsInformacion.Tables(Opcion).Rows(0)("Descripcion").ToString.Trim, cNumeroDeRenglon, dgvCaja, cDescripcion)

                    Dim MuestraCaptura As Boolean = True
                    If cKitArmado = 1 AndAlso cRequiereSP = 1 Then
                        ' Same sub-product dialog and cancel handling as in mode 0, configured
                        ' with the same database and scale settings.
                        Dim frmSP As New frmCapturarSubProducto
                        With frmSP
                            .UcCapturarSubProducto1.BaseDeDatos = pBaseDeDatos
                            .UcCapturarSubProducto1.Servidor = pServidor
                            .UcCapturarSubProducto1.SubProductos = dsInformacion

                            .UcCapturarSubProducto1.UsarBascula = pUsarBascula
                            .UcCapturarSubProducto1.Puerto = pPuerto
                            .UcCapturarSubProducto1.BaudRate = pBaudRate
                            .UcCapturarSubProducto1.Datos = pDatos
                            .UcCapturarSubProducto1.Paridad = pParidad
                            .UcCapturarSubProducto1.Handshake = pHandshake

                        End With
                        frmSP.StartPosition = FormStartPosition.CenterScreen
                        frmSP.ShowDialog()

                        ' Cancelling here also removes the last grid row and clears the
                        ' capture fields.
                        If IsNothing(frmSP.UcCapturarSubProducto1.SProductos) = True Then
                            MuestraCaptura = False
                            tbCaptura.Text = ""
                            LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                            If dgvCaja.Rows.Count > 0 Then
                                dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                                dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                            End If
                            HabilitaBotonesYGrid(True)
                        Else

                            ArrSubPro = frmSP.UcCapturarSubProducto1.SProductos

                        End If
                        frmSP.Dispose()
                        frmSP = Nothing
                    End If
                    ' The quantity step runs only if both quantity changes are allowed and the
                    ' kit dialog was not cancelled.
                    If cPermiteCambiarCantidad = True Then
                        If MuestraCaptura = True Then

                            tbProcesoDeCaptura.Text = 2
                            If pUsarBascula = True Then
                                HabilitarBascula()

                            Else
                                tbCaptura.BackColor = Color.Yellow
                                tbCaptura.Refresh()
                                tbCaptura.ReadOnly = False
                                If ModoDeOperacion = 0 Then
                                    tbCaptura.Text = "1.000"
                                Else
                                    tbCaptura.Text = "0.000"
                                End If
                                tbCaptura.Visible = True
                                tbCaptura.Enabled = True
                                cboPrecio.Visible = False
                                cboPrecio.Enabled = False

                                oProcGenerales.SeleccionaElTexto(tbCaptura)
                                tbCaptura.Focus()
                                tbCaptura.Refresh()
                            End If 'BANDERA DE USAR BASCULA
                        End If
                    Else
                        ' A fixed quantity is handed straight to ProcesaLaCapturaDeLaCantidad
                        ' with a value of 1, which continues the line from there.
                        If MuestraCaptura = True Then
                            ProcesaLaCapturaDeLaCantidad(1)
                        End If
                    End If 'PERMITIR CAMBIAR CANTIDAD = TRUE
                End If 'PERMITIR CAMBIAR DESCRIPCION = TRUE

            End If 'MODO DE OPERACION = 0

        End If

        ' Columns are refitted to whatever was written into the grid during this call.
        dgvCaja.AutoResizeColumns()

        ' The default cursor is restored on every path that reaches the end of the method.
        Me.Cursor = Cursors.Default

    End Sub

End Class
