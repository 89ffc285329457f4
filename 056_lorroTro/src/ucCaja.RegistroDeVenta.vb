Imports System.Data.OleDb
Imports MiveRa

Partial Public Class ucCaja
    Inherits UserControl

    ''' <summary>
    ''' Records one captured product line. It writes the line's sale-currency and MN amounts into
    ''' the current grid row, adds them to the running totals when the line counts, and saves the
    ''' product through RegistrarProducto. It then writes the returned detail id into the row and
    ''' resets the capture controls for the next product. Every write targets the row index
    ''' cNumeroDeRenglon, so the caller must set it to the row being recorded before calling.
    ''' </summary>
    Private Sub MuevePreciosYTotales(ByVal PrecioPorUnidad As Decimal, ByVal PrecioPorUnidadMN As Decimal, _
                                        ByVal Descuento As Decimal, ByVal ImporteDescontado As Decimal, _
                                        ByVal ImporteDescontadoMN As Decimal, _
                                         ByVal PrecioFinal As Decimal, ByVal PrecioFinalMN As Decimal, _
                                         ByVal ImpRetPU As Decimal, ByVal ImpRetPUMN As Decimal, _
                                         ByVal ImpTraPU As Decimal, ByVal ImpTraPUMN As Decimal, _
                                         ByVal PrecioGlobal As Decimal, ByVal PrecioGlobalMN As Decimal, _
                                         ByVal ImpRetGlobal As Decimal, ByVal ImpRetGlobalMN As Decimal, _
                                         ByVal ImpTraGlobal As Decimal, ByVal ImpTraGlobalMN As Decimal, _
                                         ByVal DetImpRet(,) As Object, ByVal DetImpTra(,) As Object, _
                                         ByVal ArrSubPro(,) As Object, ByVal ValorSignificativo As Integer, _
                                         ByVal ListaDePrecios As Integer, ByVal ValorEnPuntos As Decimal)
        ' Each MN value goes beside its sale-currency counterpart in its own column, so the row
        ' shows both currencies of the same amount.
        MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
        MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)
        MueveDescuentoAlGrid(Descuento, cNumeroDeRenglon, dgvCaja, cPorcentajeDescuento)
        MueveImporteDescontadoAlGrid(ImporteDescontado, cNumeroDeRenglon, dgvCaja, cDescuento)
        MueveImporteDescontadoMNAlGrid(ImporteDescontadoMN, cNumeroDeRenglon, dgvCaja, cDescuentoMN)
        MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvCaja, cPrecioFinal)
        MuevePrecioFinalMNAlGrid(PrecioFinalMN, cNumeroDeRenglon, dgvCaja, cPrecioFinalMN)
        MueveImpRetAlGrid(ImpRetPU, cNumeroDeRenglon, dgvCaja, cImpRetenidos)
        MueveImpRetMNAlGrid(ImpRetPUMN, cNumeroDeRenglon, dgvCaja, cImpRetenidosMN)
        MueveImpTraAlGrid(ImpTraPU, cNumeroDeRenglon, dgvCaja, cImpTrasladados)
        MueveImpTraMNAlGrid(ImpTraPUMN, cNumeroDeRenglon, dgvCaja, cImpTrasladadosMN)
        MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
        MuevePrecioGlobalMNAlGrid(PrecioGlobalMN, cNumeroDeRenglon, dgvCaja, cPrecioGlobalMN)
        MueveImpRetGlobalAlGrid(ImpRetGlobal, cNumeroDeRenglon, dgvCaja, cImpRetGlobal)
        MueveImpRetGlobalMNAlGrid(ImpRetGlobalMN, cNumeroDeRenglon, dgvCaja, cImpRetGlobalMN)
        MueveImpTraGlobalAlGrid(ImpTraGlobal, cNumeroDeRenglon, dgvCaja, cImpTraGlobal)
        MueveImpTraGlobalMNAlGrid(ImpTraGlobalMN, cNumeroDeRenglon, dgvCaja, cImpTraGlobalMN)
        ' Tax details are kept in per-row arrays keyed by the row index rather than in grid cells,
        ' because each is a two-dimensional set of tax entries.
        MueveDetalleImpuestosRetenidosAlArray(DetImpRet, cNumeroDeRenglon, cDetImpRet)
        MueveDetalleImpuestosTrasladadosAlArray(DetImpTra, cNumeroDeRenglon, cDetImpTra)
        MueveValorEnPuntosSeleccionadoAlGrid(ValorEnPuntos, cNumeroDeRenglon, dgvCaja, cValorEnPuntos)
        MueveValorSiginificativoAlGrid(ValorSignificativo, cNumeroDeRenglon, dgvCaja, cValorSignificativo)
        MueveListaSeleccionadaAlGrid(ListaDePrecios, cNumeroDeRenglon, dgvCaja, cListaDePrecios)

        ' Only lines with ValorSignificativo = 1 change the totals text boxes. A line stored with
        ' any other value is shown and registered, but tbSubTotal, tbTotal and the MN totals stay
        ' as they were.
        If ValorSignificativo = 1 Then
            AcumulaImportesEnTotales(pMonedaVenta, pTdCSel, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, _
                                      ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, _
                                      PrecioGlobal, PrecioGlobalMN, _
                                      ImpRetGlobal, ImpRetGlobalMN, _
                                      ImpTraGlobal, ImpTraGlobalMN, ValorEnPuntos, _
                                      tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta, _
                                      tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
        End If

        ' A numeric sale id in the text box overrides pIdVentaE, so the product joins the sale
        ' already open. When the box is empty or not numeric, pIdVentaE keeps whatever value it
        ' already had.
        If IsNumeric(tbIdVentaE.Text) Then
            pIdVentaE = tbIdVentaE.Text
        End If

        ' This call registers a product line, not a component, so the component id passed is 0.
        Dim IdComponente As Integer = 0

        'Grabar productos capturados
        pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")

        ' pFechaDeOperacion has just been rebuilt as "yyyy-MM-dd HH:mm:ss". Its day is kept and
        ' its time is replaced with the current clock time, so each registered product carries its
        ' own capture time. RegistrarProducto reads the per-product fields before they are cleared
        ' further down, so this call must come first.
        RegistrarProducto(Programa, pBaseDeDatos, pServidor, pMonedaVenta, pTdCSel, pFechaDeOperacion, pAlmacen, IdComponente, _
                            pCaja, pNombreDeUsuario, cNumeroDeRegistro, _
                            tbCotizacionRegistrada, tbOperacion, pIdVentaE, _
                            tbCliente, tbVendedor, tbPorcentajeComision, _
                            cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, _
                            cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, _
                            cMoneda, cTipoCambio, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, _
                            cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos, cIdCompraE, cIdCompraD, cIdDetalle, _
                            cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, DetImpRet, DetImpTra)

        ' Copies pIdVentaE back into the text box, so the sale id it holds after registration
        ' becomes the one shown and the one reused by the next captured product.
        tbIdVentaE.Text = pIdVentaE
        MueveIdDetalleAlGrid(cIdDetalle, cNumeroDeRenglon, dgvCaja, cIdDetalle)

        ' tbProcesoDeCaptura holds the capture step. 0 returns capture to its starting step, while
        ' ModificarValoresDeProductoRegistrado sets it to 5 for an edit.
        tbProcesoDeCaptura.Text = 0

        ' The price-list combo is emptied and hidden and the capture box reopened empty, so the
        ' next keystrokes go to a new product code.
        cboPrecio.Items.Clear()
        cboPrecio.Enabled = False
        cboPrecio.Visible = False
        tbCaptura.Text = ""
        tbCaptura.Enabled = True
        tbCaptura.Visible = True

        dgvCaja.AutoResizeColumns()

        ' Clears every per-product field, including the sub-product array, so values from this
        ' line cannot leak into the next one.
        LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, _
                                            cNumeroDeSerie, _
                                            cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, _
                                            cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, _
                                            cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, _
                                            cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, _
                                            cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, _
                                            cPermiteCambiarDescripcion, _
                                            cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

        tbCaptura.Select()
        tbCaptura.Focus()
    End Sub

    ''' <summary>
    ''' Sale-currency counterpart of the grid writes in MuevePreciosYTotales. It writes no MN
    ''' columns, leaves the totals alone and registers nothing, so the row is only refreshed on
    ''' screen.
    ''' </summary>
    Private Sub MuevePreciosAlGrid(ByVal PrecioPorUnidad As Decimal, _
                                        ByVal Descuento As Decimal, ByVal ImporteDescontado As Decimal, _
                                         ByVal PrecioFinal As Decimal, _
                                         ByVal ImpRetPU As Decimal, _
                                         ByVal ImpTraPU As Decimal, _
                                         ByVal PrecioGlobal As Decimal, _
                                         ByVal ImpRetGlobal As Decimal, _
                                         ByVal ImpTraGlobal As Decimal, _
                                         ByVal DetImpRet(,) As Object, ByVal DetImpTra(,) As Object, _
                                         ByVal ValorSignificativo As Integer, _
                                         ByVal ListaDePrecios As Integer, ByVal ValorEnPuntos As Decimal)

        MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
        MueveDescuentoAlGrid(Descuento, cNumeroDeRenglon, dgvCaja, cPorcentajeDescuento)
        MueveImporteDescontadoAlGrid(ImporteDescontado, cNumeroDeRenglon, dgvCaja, cDescuento)
        MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvCaja, cPrecioFinal)
        MueveImpRetAlGrid(ImpRetPU, cNumeroDeRenglon, dgvCaja, cImpRetenidos)
        MueveImpTraAlGrid(ImpTraPU, cNumeroDeRenglon, dgvCaja, cImpTrasladados)
        MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
        MueveImpRetGlobalAlGrid(ImpRetGlobal, cNumeroDeRenglon, dgvCaja, cImpRetGlobal)
        MueveImpTraGlobalAlGrid(ImpTraGlobal, cNumeroDeRenglon, dgvCaja, cImpTraGlobal)
        MueveDetalleImpuestosRetenidosAlArray(DetImpRet, cNumeroDeRenglon, cDetImpRet)
        MueveDetalleImpuestosTrasladadosAlArray(DetImpTra, cNumeroDeRenglon, cDetImpTra)
        MueveValorEnPuntosSeleccionadoAlGrid(ValorEnPuntos, cNumeroDeRenglon, dgvCaja, cValorEnPuntos)
        MueveValorSiginificativoAlGrid(ValorSignificativo, cNumeroDeRenglon, dgvCaja, cValorSignificativo)
        MueveListaSeleccionadaAlGrid(ListaDePrecios, cNumeroDeRenglon, dgvCaja, cListaDePrecios)

    End Sub

    ''' <summary>
    ''' Puts a recorded row into edit mode. It removes the row's amounts from the totals and deletes
    ''' its stored product and tax records. It then colours the row and reloads the row's column 1
    ''' value into the capture box at capture step 5, so the product is captured again and
    ''' re-registered through MuevePreciosYTotales.
    ''' </summary>
    Private Sub ModificarValoresDeProductoRegistrado()
        Dim UltimoRenglonConFoco As Integer

        PMActivo = True
        ' The row's column 3 value and its index are kept in PMDescripcion and PMRenglon, together
        ' with PMActivo, so the re-capture knows which row and which description it is replacing.
        PMDescripcion = dgvCaja.Item(3, cNumeroDeRenglon).Value

        UltimoRenglonConFoco = cNumeroDeRenglon

        PMRenglon = UltimoRenglonConFoco

        ' The row's stored amounts are subtracted before anything is deleted. Re-recording the
        ' line then adds them back once instead of counting them twice.
        ObtenerLosValoresGuardadosYRestarlos(cNumeroDeRenglon, dgvCaja, tbArticulos, _
                                             tbSubTotal, tbSubTotalMN, tbDescuento, tbDescuentoMN, tbImpuestos, tbImpuestosMN, _
                                             tbTotal, tbTotalMN, tbTotalEnPuntos, _
                                             ArrSubPro)

        ' The stored product record is deleted by the row's column 0 value; the tax entries are
        ' deleted by its column 1 value and row index.
        BorrarRegistroDeProductos(dgvCaja.Item(0, cNumeroDeRenglon).Value)
        BorrarRegistroDeGridDeImpuestos(dgvCaja.Item(1, cNumeroDeRenglon).Value, cNumeroDeRenglon)

        ' Edits need manual mode. When ModoDeOperacion is 0, the user is told and
        ' chbProcesarManual is checked.
        If ModoDeOperacion = 0 Then
            MsgBox("El modo de operacion se cambiará a manual para hacer la modificacion.", MsgBoxStyle.Information, "CAMBIO DE MODO DE OPERACION")
            chbProcesarManual.CheckState = CheckState.Checked
        End If

        ' The green background and yellow text mark which row is being edited until the line is
        ' recorded again.
        dgvCaja.Rows(cNumeroDeRenglon).DefaultCellStyle.BackColor = Color.Green
        dgvCaja.Rows(cNumeroDeRenglon).DefaultCellStyle.ForeColor = Color.Yellow

        tbProcesoDeCaptura.Text = 5
        tbCaptura.Text = dgvCaja.Item(1, cNumeroDeRenglon).Value
        cboPrecio.Items.Clear()
        cboPrecio.Enabled = False
        cboPrecio.Visible = False
        tbCaptura.Enabled = True
        tbCaptura.Visible = True
        tbCaptura.Select()
        oProcGenerales.SeleccionaElTexto(tbCaptura)
        tbCaptura.Focus()

    End Sub

    ''' <summary>
    ''' Turns the quote in tbCotizacionRegistrada into a sale through MoverCotizacionAVenta, then
    ''' reads one result row. A Resultado of "NOK" only shows an error and leaves pIdVentaE and
    ''' tbOperacion as they were. Any other result loads the new IdVentaE and Operacion into the
    ''' fields and text boxes. When no row comes back, nothing changes and no message is shown.
    ''' </summary>
    Private Sub MoverRegistroDeCotizacionAVenta()
        Dim Operacion As Integer = 0
        Dim dr As OleDbDataReader = Nothing


        dr = oMantOpCaja.MoverCotizacionAVenta(pBaseDeDatos, pServidor, tbCotizacionRegistrada.Text, pAlmacen, pCaja, pFechaDeOperacion, pUsuario)

        If dr.HasRows Then
            dr.Read()

            If dr.Item("Resultado") = "NOK" Then

                MsgBox("Ha ocurrido un error al mover el registro de cotizacion a venta. Notifique al encargado de sistemas.",
                                            MsgBoxStyle.Critical,
                                            "ERROR AL REGISTRAR COTIZACION COMO VENTA")
            Else
                pIdVentaE = dr.Item("IdVentaE")
                tbIdVentaE.Text = pIdVentaE
                Operacion = dr.Item("Operacion")
                tbOperacion.Text = Operacion
            End If
        End If
        dr.Close()

    End Sub

    ''' <summary>
    ''' Scrolls the grid so its last row is the first one displayed, which keeps the most recently
    ''' captured product in view.
    ''' </summary>
    Private Sub MostrarElUltimoRegistroCapturado()

        dgvCaja.FirstDisplayedScrollingRowIndex = dgvCaja.Rows.Count - 1

    End Sub

    ''' <summary>
    ''' Shows the photo stored for the purchase entry identified by IdCompraE and IdCompraD.
    ''' </summary>
    Private Sub MuestraLaFotografiaDelProducto(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Producto As String)
        Dim dr As OleDbDataReader

        ' The picture box is emptied first, so the previous product's photo never stays on screen
        ' when this product has no photo or no row is found.
        pbFotografiaProducto.Image = Nothing

        dr = oMantProductos.ObtenerFotografia(pBaseDeDatos, pServidor, IdCompraE, IdCompraD)
        If dr.HasRows Then
            dr.Read()
            If Not IsDBNull(dr.Item("Fotografia")) Then
                pbFotografiaProducto.Image = IIf(IsDBNull(dr.Item("Fotografia")), Nothing, _
                                    oProcGenerales.Bytes2Image(dr.Item("Fotografia")))
            Else
                pbFotografiaProducto.Image = Nothing
            End If

        End If
        dr.Close()

    End Sub

    ''' <summary>
    ''' Closes the sale. It gathers client, seller, commission, total and sale id from the text
    ''' boxes, saves the sale header and updates the sale's serial-number state. It then asks which
    ''' document to print and produces a ticket, note or invoice. Last, it copies store, register
    ''' and sale id into the uv_ fields and clears tbIdVentaE.
    ''' </summary>
    Private Sub RegistrarVenta()

        Dim dr As OleDbDataReader = Nothing

        Dim IdClienteNumero As Object = Nothing
        Dim IdVendedorNumero As Object = Nothing
        Dim PorcentajeComision As Decimal = 0.0
        Dim TotalVentaNumero As Decimal = 0.0
        Dim NumeroDeIdVentaE As Integer = 0

        Dim IdComponente As Integer = 0
        Dim Observa As Object = Nothing

        ' Non-numeric text leaves the client and seller as Nothing and the commission, total and
        ' sale id at 0.
        If IsNumeric(tbCliente.Text) Then
            IdClienteNumero = tbCliente.Text
        End If
        If IsNumeric(tbVendedor.Text) Then
            IdVendedorNumero = tbVendedor.Text
        End If
        If IsNumeric(tbPorcentajeComision.Text) Then
            PorcentajeComision = tbPorcentajeComision.Text
        End If
        If IsNumeric(tbTotal.Text) Then
            TotalVentaNumero = tbTotal.Text
        End If
        If IsNumeric(tbIdVentaE.Text) Then
            NumeroDeIdVentaE = tbIdVentaE.Text
        End If

        If tbObservaciones.Text.Trim.Length > 0 Then
            Observa = tbObservaciones.Text.Trim
        End If

        ' A client or seller of 0 is turned into Nothing, so the header is saved without one. For
        ' example, tbCliente = "0" compares equal to 0 and is sent as Nothing.
        If IdClienteNumero = 0 Then
            IdClienteNumero = Nothing
        End If
        If IdVendedorNumero = 0 Then
            IdVendedorNumero = Nothing
        End If

        ' The header is saved under pIdVentaE, while the invoice calls below use NumeroDeIdVentaE
        ' taken from tbIdVentaE.
        dr = oMantOpCaja.RegrabarGeneralesVenta(pBaseDeDatos, pServidor, pIdVentaE, IdClienteNumero, IdVendedorNumero, PorcentajeComision, False, 0D, 0, Observa)
        If dr.HasRows Then
            dr.Read()
            ' A "NOK" header result ends the method at once, so no serial numbers are updated,
            ' nothing is printed and tbIdVentaE keeps its value.
            If dr.Item("Resultado") = "NOK" Then
                MsgBox("Error al actualizar generales de venta. Error [" & dr.Item("Codigo de error").ToString.Trim & "]. Notifique al administrador del sistema.",
                                           MsgBoxStyle.Critical,
                                           "ERROR AL ACTUALIZAR")
                dr.Close()
                Exit Sub
            End If
        End If
        dr.Close()

        ' Serial-number state is updated only after the sale header has been saved successfully.
        oMantNumDeSerie.ActualizaEstadoNDSxIdVenta(pBaseDeDatos, pServidor, pIdVentaE)

        'Selección del tipo de impresión
        Dim FrmImpresionxFrm As New frmSeleccionDeImpresion
        With FrmImpresionxFrm
            ' The client is read again for the print dialog. Here a non-numeric box gives 0
            ' instead of Nothing.
            If IsNumeric(tbCliente.Text) Then
                IdClienteNumero = tbCliente.Text
            Else
                IdClienteNumero = 0
            End If

            .UcSeleccionDeImpresion1.Servidor = pServidor
            .UcSeleccionDeImpresion1.BaseDeDatos = pBaseDeDatos
            .UcSeleccionDeImpresion1.DGyPC = pDGyCP
            .UcSeleccionDeImpresion1.VentaOAbono = "V"
            .UcSeleccionDeImpresion1.Cliente = IdClienteNumero
            .UcSeleccionDeImpresion1.UsoCFDI = usoCFDIxCliente
            ' A blank ClaveRegimenFiscal is sent to the dialog as 0.
            .UcSeleccionDeImpresion1.RegimenFiscal = IIf(ClaveRegimenFiscal.ToString.Trim.Length > 0, ClaveRegimenFiscal, 0)
            .UcSeleccionDeImpresion1.VersionCFDI = pVersionFactura
            .StartPosition = FormStartPosition.CenterParent
            .ShowDialog()

            ' The relation type, related UUIDs and CFDI use chosen in the dialog are read back
            ' after it closes, because the invoice path relies on them.
            TipoDeRelacionCFDI = .UcSeleccionDeImpresion1.TipoDeRelacion
            UUIDsRelacionados = .UcSeleccionDeImpresion1.UUIDRelacionados
            usoCFDIxCliente = .UcSeleccionDeImpresion1.UsoCFDI

            ' Respuesta picks the document: 1 ticket, 2 note, 3 invoice, and 0 prints nothing.
            Select Case .UcSeleccionDeImpresion1.Respuesta
                Case 1
                    'Impresión de ticket
                    GenerarTicket(Application.StartupPath, tbIdVentaE.Text)
                Case 2
                    'Impresión de nota
                    GenerarNota(Application.StartupPath, tbIdVentaE.Text)
                Case 3
                    'Impresión de factura
                    ActualizaUsoCFDIxCliente(tbCliente.Text, usoCFDIxCliente)
                    UUIDRelacionados()
                    Call GenerarFactura(NumeroDeIdVentaE, IdComponente)
                    ' When pPagoInicial is above 0, a payment complement is also generated, with
                    ' IdComponente set to 1.
                    If pPagoInicial > 0 Then
                        'Impresión del complemento de pago
                        IdComponente = 1
                        Call GenerarComplementoDePago(NumeroDeIdVentaE, IdComponente)
                    End If
                Case 0
            End Select

        End With
        FrmImpresionxFrm.Dispose()

        ' Store, register and sale id are copied into the uv_ fields before tbIdVentaE is cleared,
        ' so they survive the reset.
        uv_Almacen = tbAlmacen.Text
        uv_Caja = tbCaja.Text
        uv_IdVentaE = tbIdVentaE.Text

        ' Once the box is empty, MuevePreciosYTotales no longer takes a sale id from it. pIdVentaE
        ' itself is not changed here.
        tbIdVentaE.Text = ""

    End Sub
End Class
