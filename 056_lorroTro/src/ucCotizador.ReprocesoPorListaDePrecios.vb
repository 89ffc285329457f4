Imports clsAVI7N.clsAVI7N
Imports clsAVI7N.clsComprobanteCFDI
Imports clsAVI7N.clsNominaCFDI
Imports MiveRa.MiveRa
Imports clsProcGenerales.clsProcGenerales
Imports clsAVI7N.clsMantCotizaciones
Imports clsBuscar.clsBuscar
Imports clsBuscarCotizacion.clsBuscarCotizacion
Imports clsBuscarPedido.clsBuscarPedido
Imports clsBuscarXP.clsBuscarProductosPorXP
Imports clsBuscarP.clsBuscarProductos
Imports clsCapturarSubProducto.clsCaturaSubProducto
Imports aviClientes.aviClientesP
Imports syleRix.syleRixP
Imports melbeTra.aviExistenciasP
Imports aviCorteDeCaja.ucCorteDeCaja
Imports clsNumDeSerie.clsNumerosDeSerie
Imports valvoTra.valvoTraP
Imports weldaDex.weldaDexP
Imports clsImprimirNotaDeCredito.clsImpNotaDeCredito
Imports clsFactura.clsFactura
Imports aviCotizador.ImprimirNota
Imports aviCotizador.ImprimirTicket
Imports melbeTor.melbeTor
Imports aviRptPedidos.aviRptPedidosP
Imports clsImprimirComprobantePago.clsImprimirComprobantePago
Imports clsCapturaDePago.clsCapturaDePago
Imports clsEspere.clsEspere
Imports clsDesgloseDelIVA
Imports clsBuscarProveedor.clsBuscarProveedor
Imports clsMostrarOC.clsMostrarOC
Imports clsLevantaPDFXML.clsLevantaPDFXML
Imports System.Xml.Serialization
Imports System.ServiceModel
Imports System.Net.Mail

Partial Public Class ucCotizador
    Inherits UserControl

    ''' <summary>
    ''' Re-prices every line of the quotation grid, or puts back the list each line had before. On
    ''' the re-price path it first copies each grid row into ArrGridCaja and each row's current list
    ''' into ListaOriginal, then clears the grid and totals. It then rebuilds the rows one by one:
    ''' it fetches price data, computes amounts with ArmaEstructuraParaMostrarPrecioDeVenta, writes
    ''' the cells through the Mueve helpers, adds the row into the totals, deletes the stored taxes
    ''' for that detail and registers the row again. The restore path needs the snapshot from an
    ''' earlier re-price, and it clears that snapshot when it is done.
    ''' </summary>
    Private Sub btnReprocesarClick()
        '  =================================================================================================================
        Dim iProducto, iListaDePrecios, iCliente As Integer
        ' Marks the first grid row, so the snapshot array is created with a single column before
        ' it is grown one column per row.
        Dim GeneraArreglo As Boolean
        '  =================================================================================================================
        iCliente = 0
        iProducto = 0
        ' The grid stays hidden while its rows are cleared and re-added. DoEvents lets the form
        ' repaint before the long loop starts. Every path that leaves the method shows the grid
        ' again: the rejection path before its Exit Sub, and the normal path at the end.
        dgvCaja.Visible = False
        Application.DoEvents()
        ' =================================================================================================================
        ArrPrecios = Nothing
        If IsNumeric(tbListaDePrecios.Text) OrElse ListaOriginal.Count > 0 Then
            cDetImpRet = Nothing
            cDetImpRetMN = Nothing
            cDetImpTra = Nothing
            cDetImpTraMN = Nothing
        End If
        ' =================================================================================================================
        If IsNumeric(tbCliente.Text) Then
            iCliente = CInt(tbCliente.Text)
        End If
        ' =================================================================================================================
        If IsNumeric(tbListaDePrecios.Text) Then
            iListaDePrecios = CInt(tbListaDePrecios.Text)
            ' The check applies only when the LDPB table exists and has rows. With no table, or an
            ' empty one, any list number is accepted. For list 7 the filter is "Lista=7", and the
            ' list is rejected when no row matches it.
            If pDGyCP.Tables.Contains("LDPB") Then
                ' Sí tiene definidas listas autorizadas para la venta en el almacen
                If pDGyCP.Tables("LDPB").Rows.Count > 0 Then
                    ' Sí tiene definidas listas autorizadas para la venta en el almacen
                    If pDGyCP.Tables("LDPB").Select("Lista=" & CStr(iListaDePrecios)).Length = 0 Then
                        ' NO tiene definida esta lista autorizadas para la venta en el almacen
                        dgvCaja.Visible = True
                        ' Exit Sub skips the final line that shows the grid, so the grid is shown
                        ' again here, before the message box appears over it.
                        Application.DoEvents()
                        MsgBox("La lista especificada no existe en las listas autorizadas para el almacen. Verifique.", vbCritical, "LISTA INEXISTENTE")
                        ' Puts the cursor back in the list box so the user can correct the number.
                        ' Nothing has been snapshotted or cleared yet, so the grid is unchanged.
                        tbListaDePrecios.Select()
                        tbListaDePrecios.Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' =================================================================================================================
            ListaOriginal.Clear()
            GeneraArreglo = True
            ' Snapshots the grid before it is cleared, because the rebuild reads its data from the
            ' snapshot, not from the grid. Each grid row becomes one column of ArrGridCaja.
            For Each Row As DataGridViewRow In dgvCaja.Rows
                ' Cell 25 holds the list the row used. ListaOriginal entries line up by position
                ' with the ArrGridCaja columns, and the restore path reads them back with
                ' ListaOriginal.Item(renglon).
                ListaOriginal.Add(CInt(Row.Cells(25).Value))
                If GeneraArreglo Then
                    ' ReDim Preserve can change only the last dimension, so the array is laid out
                    ' as fields by rows. The first dimension runs 0 to 37, and the second is the
                    ' row index. For three grid rows the second dimension ends at 2.
                    ReDim Preserve ArrGridCaja(37, 0)
                    GeneraArreglo = False
                Else
                    ' Grows the array by one column for each further row, and every ReDim Preserve
                    ' copies the existing contents.
                    ReDim Preserve ArrGridCaja(37, UBound(ArrGridCaja, 2) + 1)
                End If
                ' Copies cells 0 to 36 into the new column, so slot 37 of each column stays
                ' Nothing.
                For x As Integer = 0 To 36
                    ArrGridCaja(x, UBound(ArrGridCaja, 2)) = dgvCaja.Item(x, Row.Index).Value
                Next
            Next
            ' The grid and every total start from zero, so the totals that
            ' AcumulaImportesEnTotales builds reflect only the rows re-added below.
            dgvCaja.Rows.Clear()
            tbDescuento.Text = "0.00"
            tbSubTotal.Text = "0.00"
            tbImpuestos.Text = "0.00"
            tbTotal.Text = "0.00"
            tbDescuentoMN.Text = "0.00"
            tbSubTotalMN.Text = "0.00"
            tbImpuestosMN.Text = "0.00"
            tbTotalMN.Text = "0.00"
            ' The article count is reset with three decimals, unlike the money totals, which use
            ' two.
            tbArticulos.Text = "0.000"
            Application.DoEvents()
            '  -------------------------------------------------------------------------------------
            Dim IdDet As Object = Nothing
            Dim Producto As String = Nothing
            Dim ClaveProducto As String = Nothing
            Dim Descripcion As String = Nothing
            Dim Cantidad As Decimal = 0
            Dim ClaveU As String = Nothing
            Dim IdCE As Object = Nothing
            '  --------------------------------------------------------------------------------------
            Dim PrecioPorUnidad As Decimal
            Dim PrecioPorUnidadMN As Decimal
            Dim PorcentajeDescuento As Decimal
            Dim Descuento As Decimal
            Dim DescuentoMN As Decimal
            Dim PrecioFinal As Decimal
            Dim PrecioFinalMN As Decimal
            Dim ImpRetenidos As Decimal
            Dim ImpRetenidosMN As Decimal
            Dim ImpTrasladados As Decimal
            Dim ImpTrasladadosMN As Decimal
            Dim PrecioGlobal As Decimal
            Dim PrecioGlobalMN As Decimal
            Dim ImpRetGlobal As Decimal
            Dim ImpRetGlobalMN As Decimal
            Dim ImpTraGlobal As Decimal
            Dim ImpTraGlobalMN As Decimal
            Dim DetalleImpRet As Object(,) = Nothing
            Dim DetalleImpTra As Object(,) = Nothing
            Dim ValorEnPuntosSel As Decimal = 0
            Dim IdCompraESel As Object = Nothing
            Dim IdCompraDSel As Object = Nothing
            Dim dsPrecios As DataSet
            '  =================================================================================================================
            For renglon = 0 To If(ArrGridCaja Is Nothing, -1, UBound(ArrGridCaja, 2))
                ' Every output is reset on each row so that no amount from the previous line
                ' carries over into this one.
                iProducto = 0
                PrecioPorUnidad = 0
                PrecioPorUnidadMN = 0
                PorcentajeDescuento = 0
                Descuento = 0
                DescuentoMN = 0
                PrecioFinal = 0
                PrecioFinalMN = 0
                ImpRetenidos = 0
                ImpRetenidosMN = 0
                ImpTrasladados = 0
                ImpTrasladadosMN = 0
                PrecioGlobal = 0
                PrecioGlobalMN = 0
                ImpRetGlobal = 0
                ImpRetGlobalMN = 0
                ImpTraGlobal = 0
                ImpTraGlobalMN = 0
                DetalleImpRet = Nothing
                DetalleImpTra = Nothing
                ValorEnPuntosSel = 0
                IdCompraESel = Nothing
                IdCompraDSel = Nothing
                '  =================================================================================================================
                IdDet = ArrGridCaja(0, renglon)
                Producto = ArrGridCaja(1, renglon)
                ClaveProducto = ArrGridCaja(2, renglon)
                Descripcion = ArrGridCaja(3, renglon)
                Cantidad = ArrGridCaja(4, renglon)
                ClaveU = ArrGridCaja(5, renglon)
                IdCE = ArrGridCaja(23, renglon)
                ' The fraction flag is only carried back into the new row and does not take part
                ' in pricing.
                Dim PermitirFraccion As Integer = ArrGridCaja(29, renglon)
                IdCompraESel = ArrGridCaja(27, renglon)
                IdCompraDSel = ArrGridCaja(28, renglon)
                '  =================================================================================================================
                dsPrecios = New DataSet
                ' Price data is looked up by the line's two purchase ids, together with the
                ' quotation currency, exchange rate, warehouse, customer and operation date.
                dsPrecios = oMantProductos.DSDatosProductoVenta(pBaseDeDatos, _
                                                                pServidor, _
                                                                CInt(IdCompraESel), _
                                                                CInt(IdCompraDSel), _
                                                                pMonedaCotizacion, _
                                                                pTdCSel, _
                                                                pAlmacen, _
                                                                iCliente, _
                                                                pFechaDeOperacion)
                '  =================================================================================================================
                ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsPrecios, _
                                                     pMonedaNacional, _
                                                     pMonedaCotizacion, _
                                                     pTdCSel, _
                                                     Producto, _
                                                     Descripcion, _
                                                     "LDP", _
                                                     Cantidad, _
                                                     2, _
                                                     iProducto, _
                                                     iListaDePrecios, _
                                                     PrecioPorUnidad, _
                                                     PrecioPorUnidadMN, _
                                                     PorcentajeDescuento, _
                                                     Descuento, _
                                                     DescuentoMN, _
                                                     PrecioFinal, _
                                                     PrecioFinalMN, _
                                                     ImpRetenidos, _
                                                     ImpRetenidosMN, _
                                                     ImpTrasladados, _
                                                     ImpTrasladadosMN, _
                                                     PrecioGlobal, _
                                                     PrecioGlobalMN, _
                                                     ImpRetGlobal, _
                                                     ImpRetGlobalMN, _
                                                     ImpTraGlobal, _
                                                     ImpTraGlobalMN, _
                                                     DetalleImpRet, _
                                                     DetalleImpTra, _
                                                     ValorEnPuntosSel)
                '  =================================================================================================================
                dgvCaja.Rows.Add()
                MueveIdDetalleAlGrid(IdDet, dgvCaja.Rows.Count - 1, dgvCaja, cIdDetalle)
                MueveElCampoProductoAlGrid(Producto, dgvCaja.Rows.Count - 1, dgvCaja, cProducto)
                MueveClaveProdServAlGrid(ClaveProducto, dgvCaja.Rows.Count - 1, dgvCaja, cClaveProdServ)
                MueveLaDescripcionAlGrid(Descripcion, dgvCaja.Rows.Count - 1, dgvCaja, cDescripcion)
                MueveCantidadAlGrid(Cantidad, dgvCaja.Rows.Count - 1, dgvCaja, cCantidad)
                MueveClaveUnidadAlGrid(ClaveU, dgvCaja.Rows.Count - 1, dgvCaja, cClaveUnidad)
                MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidad)
                MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidadMN)
                MueveDescuentoAlGrid(PorcentajeDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cPorcentajeDescuento)
                MueveImporteDescontadoAlGrid(Descuento, dgvCaja.Rows.Count - 1, dgvCaja, cDescuento)
                MueveImporteDescontadoMNAlGrid(DescuentoMN, dgvCaja.Rows.Count - 1, dgvCaja, cDescuentoMN)
                MuevePrecioFinalAlGrid(PrecioFinal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinal)
                MuevePrecioFinalMNAlGrid(PrecioFinalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinalMN)
                MueveImpRetAlGrid(ImpRetenidos, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidos)
                MueveImpRetMNAlGrid(ImpRetenidosMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidosMN)
                MueveImpTraAlGrid(ImpTrasladados, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladados)
                MueveImpTraMNAlGrid(ImpTrasladadosMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladadosMN)
                MuevePrecioGlobalAlGrid(PrecioGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobal)
                MuevePrecioGlobalMNAlGrid(PrecioGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobalMN)
                MueveImpRetGlobalAlGrid(ImpRetGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobal)
                MueveImpRetGlobalMNAlGrid(ImpRetGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobalMN)
                MueveImpTraGlobalAlGrid(ImpTraGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobal)
                MueveImpTraGlobalMNAlGrid(ImpTraGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobalMN)
                ' The snapshot's slot 23 value is stored in the serial-number column as text.
                MueveNumeroDeSerieAlGrid(CStr(IdCE), dgvCaja.Rows.Count - 1, dgvCaja, cNumeroDeSerie)
                ' Every rebuilt row gets a significant value of 1.
                MueveValorSiginificativoAlGrid(1, dgvCaja.Rows.Count - 1, dgvCaja, cValorSignificativo)
                ' The row now records the entered list. Its former list survives only in
                ' ListaOriginal.
                MueveListaSeleccionadaAlGrid(iListaDePrecios, dgvCaja.Rows.Count - 1, dgvCaja, cListaDePrecios)
                MueveValorEnPuntosSeleccionadoAlGrid(ValorEnPuntosSel, dgvCaja.Rows.Count - 1, dgvCaja, cValorEnPuntos)
                MuevePermitirFraccionesAlGrid(PermitirFraccion, dgvCaja.Rows.Count - 1, dgvCaja, cPermitirFracciones)
                MueveIdCompraESeleccionadoAlGrid(IdCompraESel, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraE)
                MueveIdCompraDSeleccionadoAlGrid(IdCompraDSel, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraD)
                ' Stores the row's tax-detail arrays by row index in cDetImpRet and cDetImpTra,
                ' which were emptied at the top of the method.
                MueveDetalleImpuestosRetenidosAlArray(DetalleImpRet, dgvCaja.Rows.Count - 1, cDetImpRet)
                MueveDetalleImpuestosTrasladadosAlArray(DetalleImpTra, dgvCaja.Rows.Count - 1, cDetImpTra)
                ' Adds the new row into the quotation-currency and MN totals right after the row
                ' is written, so the totals grow one line at a time.
                AcumulaImportesEnTotales(pMonedaCotizacion, _
                                         pTdCSel, _
                                         cPrecioPorUnidad, _
                                         cPrecioPorUnidadMN, _
                                         cPorcentajeDescuento, _
                                         cDescuento, _
                                         cDescuentoMN, _
                                         cPrecioFinal, _
                                         cPrecioFinalMN, _
                                         cPrecioGlobal, _
                                         cPrecioGlobalMN, _
                                         cImpRetGlobal, _
                                         cImpRetGlobalMN, _
                                         cImpTraGlobal, _
                                         cImpTraGlobalMN, _
                                         0, _
                                         tbSubTotal, _
                                         tbDescuento, _
                                         tbImpuestos, _
                                         tbTotal, _
                                         tbPuntosPorVenta, _
                                         tbSubTotalMN, _
                                         tbDescuentoMN, _
                                         tbImpuestosMN, _
                                         tbTotalMN, _
                                         tbPuntosPorVentaMN)
                ' Keeps the form responsive between rows, since each row also makes database
                ' calls.
                Application.DoEvents()
                ' RegistrarProducto takes the quotation id and the second id as TextBox
                ' parameters, so throwaway boxes carry them. The quotation box holds
                ' pIdCotizacionE and the second box is empty. Both are disposed at the end of the
                ' row.
                Dim tbIdC As New TextBox
                tbIdC.Text = CStr(pIdCotizacionE)
                Dim tbIdE As New TextBox
                tbIdE.Text = ""
                Dim cDR As OleDb.OleDbDataReader = Nothing
                ' Deletes the stored taxes of this detail line in quotation pIdCotizacionE. The
                ' line is saved again only when the reader returns a Resultado of "OK". Otherwise
                ' the rebuilt row stays in the grid but is not registered.
                cDR = oMantCotizaciones.BorrarImpuestosCotizacionPorProducto(pBaseDeDatos, pServidor, pIdCotizacionE, CInt(IdDet))
                If cDR.HasRows Then
                    cDR.Read()
                    If cDR("Resultado") = "OK" Then
                        ' Keeps the date part of the operation date and replaces its time with the
                        ' current clock time. A date held at midnight becomes the same day at the
                        ' present hour, minute and second.
                        pFechaDeOperacion = CDate(Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss"))
                        ' Saves the rebuilt row at its grid index under quotation pIdCotizacionE,
                        ' with the new tax-detail arrays and the grid column indexes
                        ' RegistrarProducto reads the row through.
                        RegistrarProducto("C", pBaseDeDatos, pServidor, pMonedaCotizacion, pTdCSel, pFechaDeOperacion, pAlmacen, pCotizador, iCliente, pNombreDeUsuario, dgvCaja.Rows.Count - 1, tbIdC, tbIdE, pIdCotizacionE, tbCliente, tbVendedor, tbPorcentajeComision, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, pMonedaCotizacion, pTdCSel, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos, cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, DetalleImpRet, DetalleImpTra)
                        ' Shows the quotation id the rows were saved under.
                        tbIdCotizacion.Text = CStr(pIdCotizacionE)
                        MueveIdDetalleAlGrid(cIdDetalle, dgvCaja.Rows.Count - 1, dgvCaja, cIdDetalle)
                    End If
                End If
                cDR.Close()
                ' The temporary boxes were never added to the form, so they are disposed here on
                ' every row.
                tbIdC.Dispose()
                tbIdE.Dispose()
            Next
            ' ===================================================================================================================================================
        Else
            '  =================================================================================================================
            Dim IdDet As Object = Nothing
            Dim Producto As String = Nothing
            Dim ClaveProducto As String = Nothing
            Dim Descripcion As String = Nothing
            Dim Cantidad As Decimal = 0
            Dim ClaveU As String = Nothing
            Dim IdCE As Object = Nothing
            ' Runs only when an earlier re-price left a snapshot. Otherwise nothing changes, and
            ' the grid is simply shown again below.
            If ListaOriginal.Count > 0 Then
                dgvCaja.Rows.Clear()
                tbDescuento.Text = "0.00"
                tbSubTotal.Text = "0.00"
                tbImpuestos.Text = "0.00"
                tbTotal.Text = "0.00"
                tbDescuentoMN.Text = "0.00"
                tbSubTotalMN.Text = "0.00"
                tbImpuestosMN.Text = "0.00"
                tbTotalMN.Text = "0.00"
                tbArticulos.Text = "0.000"
                Application.DoEvents()
                ' Rebuilds from the snapshot, not from the current grid, so the lines are those
                ' captured when the re-price ran.
                For renglon = 0 To UBound(ArrGridCaja, 2)
                    iListaDePrecios = 0
                    iProducto = 0
                    ' These are declared inside the loop with = 0, so each row starts from zero
                    ' just as the explicit resets do on the re-price path.
                    Dim PrecioPorUnidad As Decimal = 0
                    Dim PrecioPorUnidadMN As Decimal = 0
                    Dim PorcentajeDescuento As Decimal = 0
                    Dim Descuento As Decimal = 0
                    Dim DescuentoMN As Decimal = 0
                    Dim PrecioFinal As Decimal = 0
                    Dim PrecioFinalMN As Decimal = 0
                    Dim ImpRetenidos As Decimal = 0
                    Dim ImpRetenidosMN As Decimal = 0
                    Dim ImpTrasladados As Decimal = 0
                    Dim ImpTrasladadosMN As Decimal = 0
                    Dim PrecioGlobal As Decimal = 0
                    Dim PrecioGlobalMN As Decimal = 0
                    Dim ImpRetGlobal As Decimal = 0
                    Dim ImpRetGlobalMN As Decimal = 0
                    Dim ImpTraGlobal As Decimal = 0
                    Dim ImpTraGlobalMN As Decimal = 0
                    Dim DetalleImpRet As Object(,) = Nothing
                    Dim DetalleImpTra As Object(,) = Nothing
                    Dim ValorEnPuntosSel As Decimal = 0
                    Dim IdCompraESel As Object = Nothing
                    Dim IdCompraDSel As Object = Nothing
                    ' Selects the list saved for this row position. Rows snapshotted with lists 1
                    ' and 3 are priced with 1 and 3 again.
                    iListaDePrecios = ListaOriginal.Item(renglon)
                    IdDet = ArrGridCaja(0, renglon)
                    Producto = ArrGridCaja(1, renglon)
                    ClaveProducto = ArrGridCaja(2, renglon)
                    Descripcion = ArrGridCaja(3, renglon)
                    Cantidad = ArrGridCaja(4, renglon)
                    ClaveU = ArrGridCaja(5, renglon)
                    IdCE = ArrGridCaja(23, renglon)
                    Dim PermitirFraccion As Integer = ArrGridCaja(29, renglon)
                    IdCompraESel = ArrGridCaja(27, renglon)
                    IdCompraDSel = ArrGridCaja(28, renglon)
                    ' Here the purchase ids go to the lookup as they are, without CInt.
                    Dim dsPrecios As New DataSet
                    dsPrecios = oMantProductos.DSDatosProductoVenta(pBaseDeDatos, _
                                                               pServidor, _
                                                               IdCompraESel, _
                                                               IdCompraDSel, _
                                                               pMonedaCotizacion, _
                                                               pTdCSel, _
                                                               pAlmacen, _
                                                               iCliente, _
                                                               pFechaDeOperacion)
                    If IsNumeric(tbListaDePrecios.Text) Then
                        iListaDePrecios = CInt(tbListaDePrecios.Text)
                    End If
                    ' This pricing call and the grid writes that follow match the re-price path,
                    ' except that the list differs per row.
                    ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsPrecios, _
                                                         pMonedaNacional, _
                                                         pMonedaCotizacion, _
                                                         pTdCSel, _
                                                         Producto, _
                                                         Descripcion, _
                                                         "LDP", _
                                                         Cantidad, _
                                                         2, _
                                                         iProducto, _
                                                         iListaDePrecios, _
                                                         PrecioPorUnidad, _
                                                         PrecioPorUnidadMN, _
                                                         PorcentajeDescuento, _
                                                         Descuento, _
                                                         DescuentoMN, _
                                                         PrecioFinal, _
                                                         PrecioFinalMN, _
                                                         ImpRetenidos, _
                                                         ImpRetenidosMN, _
                                                         ImpTrasladados, _
                                                         ImpTrasladadosMN, _
                                                         PrecioGlobal, _
                                                         PrecioGlobalMN, _
                                                         ImpRetGlobal, _
                                                         ImpRetGlobalMN, _
                                                         ImpTraGlobal, _
                                                         ImpTraGlobalMN, _
                                                         DetalleImpRet, _
                                                         DetalleImpTra, _
                                                         ValorEnPuntosSel)
                    ' The row is appended, and every cell is written at Rows.Count - 1, just as on
                    ' the re-price path.
                    dgvCaja.Rows.Add()
                    MueveIdDetalleAlGrid(IdDet, dgvCaja.Rows.Count - 1, dgvCaja, cIdDetalle)
                    MueveElCampoProductoAlGrid(Producto, dgvCaja.Rows.Count - 1, dgvCaja, cProducto)
                    MueveClaveProdServAlGrid(ClaveProducto, dgvCaja.Rows.Count - 1, dgvCaja, cClaveProdServ)
                    MueveLaDescripcionAlGrid(Descripcion, dgvCaja.Rows.Count - 1, dgvCaja, cDescripcion)
                    MueveCantidadAlGrid(Cantidad, dgvCaja.Rows.Count - 1, dgvCaja, cCantidad)
                    MueveClaveUnidadAlGrid(ClaveU, dgvCaja.Rows.Count - 1, dgvCaja, cClaveUnidad)
                    MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidad)
                    MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidadMN)
                    MueveDescuentoAlGrid(PorcentajeDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cPorcentajeDescuento)
                    MueveImporteDescontadoAlGrid(Descuento, dgvCaja.Rows.Count - 1, dgvCaja, cDescuento)
                    MueveImporteDescontadoMNAlGrid(DescuentoMN, dgvCaja.Rows.Count - 1, dgvCaja, cDescuentoMN)
                    MuevePrecioFinalAlGrid(PrecioFinal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinal)
                    MuevePrecioFinalMNAlGrid(PrecioFinalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinalMN)
                    MueveImpRetAlGrid(ImpRetenidos, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidos)
                    MueveImpRetMNAlGrid(ImpRetenidosMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidosMN)
                    MueveImpTraAlGrid(ImpTrasladados, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladados)
                    MueveImpTraMNAlGrid(ImpTrasladadosMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladadosMN)
                    MuevePrecioGlobalAlGrid(PrecioGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobal)
                    MuevePrecioGlobalMNAlGrid(PrecioGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobalMN)
                    MueveImpRetGlobalAlGrid(ImpRetGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobal)
                    MueveImpRetGlobalMNAlGrid(ImpRetGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobalMN)
                    MueveImpTraGlobalAlGrid(ImpTraGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobal)
                    MueveImpTraGlobalMNAlGrid(ImpTraGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobalMN)
                    MueveNumeroDeSerieAlGrid(CStr(IdCE), dgvCaja.Rows.Count - 1, dgvCaja, cNumeroDeSerie)
                    MueveValorSiginificativoAlGrid(1, dgvCaja.Rows.Count - 1, dgvCaja, cValorSignificativo)
                    ' The row gets back the list it is priced with, which here is its original
                    ' list.
                    MueveListaSeleccionadaAlGrid(iListaDePrecios, dgvCaja.Rows.Count - 1, dgvCaja, cListaDePrecios)
                    MueveValorEnPuntosSeleccionadoAlGrid(ValorEnPuntosSel, dgvCaja.Rows.Count - 1, dgvCaja, cValorEnPuntos)
                    MuevePermitirFraccionesAlGrid(PermitirFraccion, dgvCaja.Rows.Count - 1, dgvCaja, cPermitirFracciones)
                    MueveIdCompraESeleccionadoAlGrid(IdCompraESel, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraE)
                    MueveIdCompraDSeleccionadoAlGrid(IdCompraDSel, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraD)
                    ' The tax details are refilled by row index, as on the re-price path.
                    MueveDetalleImpuestosRetenidosAlArray(DetalleImpRet, dgvCaja.Rows.Count - 1, cDetImpRet)
                    MueveDetalleImpuestosTrasladadosAlArray(DetalleImpTra, dgvCaja.Rows.Count - 1, cDetImpTra)
                    ' Rebuilds the totals row by row from zero, since they were cleared above.
                    AcumulaImportesEnTotales(pMonedaCotizacion, _
                                             pTdCSel, _
                                             cPrecioPorUnidad, _
                                             cPrecioPorUnidadMN, _
                                             cPorcentajeDescuento, _
                                             cDescuento, _
                                             cDescuentoMN, _
                                             cPrecioFinal, _
                                             cPrecioFinalMN, _
                                             cPrecioGlobal, _
                                             cPrecioGlobalMN, _
                                             cImpRetGlobal, _
                                             cImpRetGlobalMN, _
                                             cImpTraGlobal, _
                                             cImpTraGlobalMN, _
                                             0, _
                                             tbSubTotal, _
                                             tbDescuento, _
                                             tbImpuestos, _
                                             tbTotal, _
                                             tbPuntosPorVenta, _
                                             tbSubTotalMN, _
                                             tbDescuentoMN, _
                                             tbImpuestosMN, _
                                             tbTotalMN, _
                                             tbPuntosPorVentaMN)
                    Application.DoEvents()
                    Dim tbIdC As New TextBox
                    tbIdC.Text = CStr(pIdCotizacionE)
                    Dim tbIdE As New TextBox
                    tbIdE.Text = ""
                    Dim cDR As OleDb.OleDbDataReader = Nothing
                    ' As on the re-price path, the stored taxes of the detail are removed, and the
                    ' line is registered again only when Resultado is "OK".
                    cDR = oMantCotizaciones.BorrarImpuestosCotizacionPorProducto(pBaseDeDatos, pServidor, pIdCotizacionE, CInt(IdDet))
                    If cDR.HasRows Then
                        cDR.Read()
                        If cDR("Resultado") = "OK" Then
                            ' The date part is kept and the time is refreshed to the current clock
                            ' time before the row is saved.
                            pFechaDeOperacion = CDate(Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss"))
                            RegistrarProducto("C", pBaseDeDatos, pServidor, pMonedaCotizacion, pTdCSel, pFechaDeOperacion, pAlmacen, pCotizador, iCliente, pNombreDeUsuario, dgvCaja.Rows.Count - 1, tbIdC, tbIdE, pIdCotizacionE, tbCliente, tbVendedor, tbPorcentajeComision, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, pMonedaCotizacion, pTdCSel, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos, cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, DetalleImpRet, DetalleImpTra)
                            tbIdCotizacion.Text = CStr(pIdCotizacionE)
                        End If
                    End If
                    cDR.Close()
                    tbIdC.Dispose()
                    tbIdE.Dispose()
                Next
                ' Clears the snapshot state so the next re-price captures the grid afresh. Until
                ' then, the restore path does nothing because ListaOriginal is empty.
                ListaOriginal.Clear()
                ListaUtilizada.Clear()
                ArrGridCaja = Nothing
            End If
        End If
        ' Both paths that finish normally end here, and the grid hidden at the start is shown
        ' again.
        dgvCaja.Visible = True
        Application.DoEvents()
        Return
    End Sub

End Class
