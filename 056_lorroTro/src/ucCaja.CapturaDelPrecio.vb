Imports clsGARLERA7N
Imports clsProcGenerales
Imports clsBuscar
Imports clsBuscarCotizacion
Imports clsBuscarPedido
Imports clsBuscarXP
Imports clsBuscarP
Imports clsCapturarSubProducto
Imports valvoTra
Imports clsImprimirNotaDeCredito
Imports clsImprimirNota
Imports clsImprimirComprobantePago
Imports clsCapturaDePago
Imports clsBuscarProveedor
Imports clsMostrarOC
Imports clsLevantaPDFXML

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs the typed price through the current line. It converts the price between currencies,
    ''' prices the line with discount and taxes, writes the results to the grid and totals, records
    ''' the line and resets entry for the next product. Nothing after the currency conversion runs
    ''' unless the typed price in sale currency is above zero and at most 9999999.99.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelPrecio()
        ' Working values for this line. Many share names with fields, so the bare names here are
        ' these locals and the fields need Me.
        Dim cPrecioUnitario As Decimal = 0
        Dim cPrecioUnitarioMN As Decimal = 0
        Dim cCantidad As Decimal = 0
        Dim cPrecio As Decimal = 0
        Dim cPrecioMN As Decimal = 0
        Dim cDescuentoPorcentaje As Decimal = 0
        Dim cDescuento As Decimal = 0
        Dim cDescuentoMN As Decimal = 0
        Dim cPrecioFinal As Decimal = 0
        Dim cPrecioFinalMN As Decimal = 0
        Dim cImpRetenidos As Decimal = 0
        Dim cImpRetenidosMN As Decimal = 0
        Dim cImpTrasladados As Decimal = 0
        Dim cImpTrasladadosMN As Decimal = 0
        Dim cPrecioGlobal As Decimal = 0
        Dim cPrecioGlobalMN As Decimal = 0
        Dim cImpRetGlobal As Decimal = 0
        Dim cImpRetGlobalMN As Decimal = 0
        Dim cImpTraGlobal As Decimal = 0
        Dim cImpTraGlobalMN As Decimal = 0
        Dim cDetalleImpuestosRetenidos(,) As Object = Nothing
        Dim cDetalleImpuestosTrasladados(,) As Object = Nothing

        ' Grid column 4 holds the quantity, columns 6 and 7 the unit price in sale and national
        ' currency, and column 8 the discount percentage. A blank or non-numeric cell leaves the
        ' local at zero.
        If IsNumeric(dgvCaja.Item(4, cNumeroDeRenglon).Value) Then
            cCantidad = CDec(dgvCaja.Item(4, cNumeroDeRenglon).Value)
        End If
        If IsNumeric(dgvCaja.Item(6, cNumeroDeRenglon).Value) Then
            cPrecioUnitario = CDec(dgvCaja.Item(6, cNumeroDeRenglon).Value)
        End If
        If IsNumeric(dgvCaja.Item(7, cNumeroDeRenglon).Value) Then
            cPrecioUnitarioMN = CDec(dgvCaja.Item(7, cNumeroDeRenglon).Value)
        End If
        If IsNumeric(dgvCaja.Item(8, cNumeroDeRenglon).Value) Then
            cDescuentoPorcentaje = CDec(dgvCaja.Item(8, cNumeroDeRenglon).Value)
        End If

        ' Copies this row's withheld-tax entries into a two-dimensional working array, field first
        ' and entry second, which is the shape the pricing call takes. Under ReDim Preserve only
        ' the last dimension may be resized, which is why entries sit in the second index. Any
        ' error, such as the row index falling outside the array, ends the copy silently and keeps
        ' whatever was copied so far.
        If Not IsNothing(cDetImpRet) Then
            Try
                Dim x As Integer
                For x = 0 To UBound(cDetImpRet, 3)
                    If IsNothing(cDetalleImpuestosRetenidos) Then
                        ReDim cDetalleImpuestosRetenidos(5, 0)
                    Else
                        ReDim Preserve cDetalleImpuestosRetenidos(5, UBound(cDetalleImpuestosRetenidos, 2) + 1)
                    End If
                    cDetalleImpuestosRetenidos(0, x) = cDetImpRet(cNumeroDeRenglon, 0, x)
                    cDetalleImpuestosRetenidos(1, x) = cDetImpRet(cNumeroDeRenglon, 1, x)
                    cDetalleImpuestosRetenidos(2, x) = cDetImpRet(cNumeroDeRenglon, 2, x)
                    cDetalleImpuestosRetenidos(3, x) = cDetImpRet(cNumeroDeRenglon, 3, x)
                    cDetalleImpuestosRetenidos(4, x) = cDetImpRet(cNumeroDeRenglon, 4, x)
                    cDetalleImpuestosRetenidos(5, x) = cDetImpRet(cNumeroDeRenglon, 5, x)
                Next
            Catch ex As Exception
            End Try
        End If
        ' Same copy for transferred taxes, with the same silent handling of errors.
        If Not IsNothing(cDetImpTra) Then
            Try
                Dim x As Integer
                For x = 0 To UBound(cDetImpTra, 3)
                    If IsNothing(cDetalleImpuestosTrasladados) Then
                        ReDim cDetalleImpuestosTrasladados(5, 0)
                    Else
                        ReDim Preserve cDetalleImpuestosTrasladados(5, UBound(cDetalleImpuestosTrasladados, 2) + 1)
                    End If
                    cDetalleImpuestosTrasladados(0, x) = cDetImpTra(cNumeroDeRenglon, 0, x)
                    cDetalleImpuestosTrasladados(1, x) = cDetImpTra(cNumeroDeRenglon, 1, x)
                    cDetalleImpuestosTrasladados(2, x) = cDetImpTra(cNumeroDeRenglon, 2, x)
                    cDetalleImpuestosTrasladados(3, x) = cDetImpTra(cNumeroDeRenglon, 3, x)
                    cDetalleImpuestosTrasladados(4, x) = cDetImpTra(cNumeroDeRenglon, 4, x)
                    cDetalleImpuestosTrasladados(5, x) = cDetImpTra(cNumeroDeRenglon, 5, x)
                Next
            Catch ex As Exception
            End Try
        End If

        ' Decides which currency the typed price is in. For national currency the typed text is
        ' the national price, and the sale-currency price is derived by division. Otherwise the
        ' typed text is the sale-currency price, and the national one is derived by
        ' multiplication. With a rate of 20, typing 100 gives 100 national and 5 foreign in the
        ' first branch, or 100 foreign and 2000 national in the second. Non-numeric text leaves
        ' both at zero.
        If pMonedaVenta = pMonedaNacional Then
            If IsNumeric(tbCaptura.Text) Then
                cPrecioMN = tbCaptura.Text
            End If

            ' This Decimal division runs even when the typed price is zero, so a zero pTdCSel
            ' makes it throw.
            cPrecio = cPrecioMN / pTdCSel
        Else
            If IsNumeric(tbCaptura.Text) Then
                cPrecio = tbCaptura.Text
            End If

            cPrecioMN = cPrecio * pTdCSel
        End If

        ' The check uses the price just typed, in sale currency, and And evaluates both
        ' comparisons. The pricing call inside takes the field
        ' Me.cCantidad, not the quantity read from column 4. Its later steps use the locals passed
        ' to it as the line's discount, final price, tax and detail results.
        If cPrecio > 0 And cPrecio <= 9999999.99 Then
            'Determinar Precio con impuestos, descuento e impuestos por partida.
            TrabajarPrecioDirecto(pMonedaNacional, pMonedaVenta, pTdCSel, 1, Me.cCantidad, cPrecio, cPrecioMN, cDescuentoPorcentaje, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetalleImpuestosRetenidos, cDetalleImpuestosTrasladados)

            ' Writes the detail arrays, as they stand after pricing, back into this row of the
            ' field arrays so the row keeps its per-tax figures. Errors are swallowed here as in
            ' the copy above.
            If Not IsNothing(cDetalleImpuestosRetenidos) Then
                Try
                    Dim x As Integer
                    For x = 0 To UBound(cDetalleImpuestosRetenidos, 2)
                        Me.cDetImpRet(cNumeroDeRenglon, 0, x) = cDetalleImpuestosRetenidos(0, x)
                        Me.cDetImpRet(cNumeroDeRenglon, 1, x) = cDetalleImpuestosRetenidos(1, x)
                        Me.cDetImpRet(cNumeroDeRenglon, 2, x) = cDetalleImpuestosRetenidos(2, x)
                        Me.cDetImpRet(cNumeroDeRenglon, 3, x) = cDetalleImpuestosRetenidos(3, x)
                        Me.cDetImpRet(cNumeroDeRenglon, 4, x) = cDetalleImpuestosRetenidos(4, x)
                        Me.cDetImpRet(cNumeroDeRenglon, 5, x) = cDetalleImpuestosRetenidos(5, x)
                    Next
                Catch ex As Exception
                End Try
            End If
            If Not IsNothing(cDetalleImpuestosTrasladados) Then
                Try
                    Dim x As Integer
                    For x = 0 To UBound(cDetalleImpuestosTrasladados, 2)
                        Me.cDetImpTra(cNumeroDeRenglon, 0, x) = cDetalleImpuestosTrasladados(0, x)
                        Me.cDetImpTra(cNumeroDeRenglon, 1, x) = cDetalleImpuestosTrasladados(1, x)
                        Me.cDetImpTra(cNumeroDeRenglon, 2, x) = cDetalleImpuestosTrasladados(2, x)
                        Me.cDetImpTra(cNumeroDeRenglon, 3, x) = cDetalleImpuestosTrasladados(3, x)
                        Me.cDetImpTra(cNumeroDeRenglon, 4, x) = cDetalleImpuestosTrasladados(4, x)
                        Me.cDetImpTra(cNumeroDeRenglon, 5, x) = cDetalleImpuestosTrasladados(5, x)
                    Next
                Catch ex As Exception
                End Try
            End If

            ' Each call gets a computed local, the last grid row, the grid and the matching field.
            ' RegistrarProducto below is passed the fields rather than these locals, so these
            ' calls come before it. The row written is the last grid row, while the values above
            ' were read from row cNumeroDeRenglon.
            MuevePrecioPorUnidadAlGrid(cPrecio, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidad)
            MuevePrecioPorUnidadMNAlGrid(cPrecioMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidadMN)
            MueveDescuentoAlGrid(cDescuentoPorcentaje, dgvCaja.Rows.Count - 1, dgvCaja, cPorcentajeDescuento)
            MueveImporteDescontadoAlGrid(cDescuento, dgvCaja.Rows.Count - 1, dgvCaja, Me.cDescuento)
            MueveImporteDescontadoMNAlGrid(cDescuentoMN, dgvCaja.Rows.Count - 1, dgvCaja, Me.cDescuentoMN)
            MuevePrecioFinalAlGrid(cPrecioFinal, dgvCaja.Rows.Count - 1, dgvCaja, Me.cPrecioFinal)
            MuevePrecioFinalMNAlGrid(cPrecioFinalMN, dgvCaja.Rows.Count - 1, dgvCaja, Me.cPrecioFinalMN)
            MueveImpRetAlGrid(cImpRetenidos, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpRetenidos)
            MueveImpRetMNAlGrid(cImpRetenidosMN, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpRetenidosMN)
            MueveImpTraAlGrid(cImpTrasladados, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpTrasladados)
            MueveImpTraMNAlGrid(cImpTrasladadosMN, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpTrasladadosMN)
            MuevePrecioGlobalAlGrid(cPrecioGlobal, dgvCaja.Rows.Count - 1, dgvCaja, Me.cPrecioGlobal)
            MuevePrecioGlobalMNAlGrid(cPrecioGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, Me.cPrecioGlobalMN)
            MueveImpRetGlobalAlGrid(cImpRetGlobal, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpRetGlobal)
            MueveImpRetGlobalMNAlGrid(cImpRetGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpRetGlobalMN)
            MueveImpTraGlobalAlGrid(cImpTraGlobal, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpTraGlobal)
            MueveImpTraGlobalMNAlGrid(cImpTraGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, Me.cImpTraGlobalMN)
            ' The detail arrays go to the field arrays again, this time by the last grid row. The
            ' totals call that follows passes a zero for points, plus the totals boxes in both
            ' currencies.
            MueveDetalleImpuestosRetenidosAlArray(cDetalleImpuestosRetenidos, dgvCaja.Rows.Count - 1, Me.cDetImpRet)
            MueveDetalleImpuestosTrasladadosAlArray(cDetalleImpuestosTrasladados, dgvCaja.Rows.Count - 1, Me.cDetImpTra)

            'Ajustar totales
            AcumulaImportesEnTotales( _
                 pMonedaVenta _
                , pTdCSel _
                , cPrecio _
                , cPrecioMN _
                , cDescuentoPorcentaje _
                , cDescuento _
                , cDescuentoMN _
                , cPrecioFinal _
                , cPrecioFinalMN _
                , cPrecioGlobal _
                , cPrecioGlobalMN _
                , cImpRetGlobal _
                , cImpRetGlobalMN _
                , cImpTraGlobal _
                , cImpTraGlobalMN _
                , 0 _
                , Me.tbSubTotal _
                , Me.tbDescuento _
                , Me.tbImpuestos _
                , Me.tbTotal _
                , Me.tbPuntosPorVenta _
                , Me.tbSubTotalMN _
                , Me.tbDescuentoMN _
                , Me.tbImpuestosMN _
                , Me.tbTotalMN _
                , Me.tbPuntosPorVentaMN)

            'Mandar a la BD
            Dim cUnidadAlmacen As New TextBox
            ' Registration gets a new, empty TextBox for the storage unit and a unit multiplier of
            ' zero.
            Dim cMultiplicadorDeUnidad As Integer = 0

            ' Keeps the date part of pFechaDeOperacion, formatted as year-month-day, and joins it
            ' with the current time as hours, minutes and seconds. The joined string is converted
            ' back to DateTime on assignment, so each recorded line carries the moment it was
            ' captured.
            pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")

            ' Records the line against the sale. It passes the connection settings, the sale
            ' header boxes, the line fields filled above, and the local tax detail arrays.
            RegistrarProducto( _
                Programa _
                , pBaseDeDatos _
                , pServidor _
                , pMonedaVenta _
                , pTdCSel _
                , pFechaDeOperacion _
                , pAlmacen _
                , cMultiplicadorDeUnidad _
                , pCaja _
                , pNombreDeUsuario _
                , Me.cNumeroDeRegistro _
                , Me.tbCotizacionRegistrada _
                , cUnidadAlmacen _
                , Me.pIdVentaE _
                , Me.tbCliente _
                , Me.tbVendedor _
                , Me.tbPorcentajeComision _
                , Me.cProducto _
                , Me.cClaveProdServ _
                , Me.cDescripcion _
                , Me.cCantidad _
                , Me.cClaveUnidad _
                , Me.cPrecioPorUnidad _
                , Me.cPrecioPorUnidadMN _
                , Me.cPorcentajeDescuento _
                , Me.cDescuento _
                , Me.cDescuentoMN _
                , Me.cPrecioFinal _
                , Me.cPrecioFinalMN _
                , Me.cMoneda _
                , Me.cTipoCambio _
                , Me.cImpRetenidos _
                , Me.cImpRetenidosMN _
                , Me.cImpTrasladados _
                , Me.cImpTrasladadosMN _
                , Me.cListaDePrecios _
                , Me.cValorSignificativo _
                , Me.cNumeroDeSerie _
                , Me.cValorEnPuntos _
                , Me.cIdCompraE _
                , Me.cIdCompraD _
                , Me.cIdDetalle _
                , Me.cKitArmado _
                , Me.cRequiereSP _
                , Me.cCantidadSP _
                , Me.cProductoSobrePedido _
                , Me.ArrSubPro _
                , cDetalleImpuestosRetenidos _
                , cDetalleImpuestosTrasladados)

            ' Shows the sale id as it stands after registration. The following steps return entry
            ' to its start: step 0, price list emptied, hidden and disabled, and text box empty,
            ' visible and enabled.
            tbIdVentaE.Text = Me.pIdVentaE
            tbProcesoDeCaptura.Text = 0
            cboPrecio.Items.Clear()
            cboPrecio.Visible = False
            cboPrecio.Enabled = False
            tbCaptura.Text = ""
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            ' Refits column widths to the new cell contents.
            dgvCaja.AutoResizeColumns()
            ' Puts the detail id into the captured row, cNumeroDeRenglon, before cIdDetalle is
            ' handed to the clearing call below.
            MueveIdDetalleAlGrid(cIdDetalle, Me.cNumeroDeRenglon, dgvCaja, cIdDetalle)
            ' Hands every line field, including both tax detail arrays and ArrSubPro, to the
            ' clearing routine so the next product starts from an empty line. It runs after
            ' registration because RegistrarProducto reads these same fields.
            LimpiarCamposDeCapturaPorProducto( _
                cIdDetalle _
                , cProducto _
                , cClaveProdServ _
                , cDescripcion _
                , Me.cCantidad _
                , cUnidad _
                , cClaveUnidad _
                , cNumeroDeSerie _
                , cPrecioPorUnidad _
                , cPrecioPorUnidadMN _
                , cPorcentajeDescuento _
                , Me.cDescuento _
                , Me.cDescuentoMN _
                , Me.cPrecioFinal _
                , Me.cPrecioFinalMN _
                , Me.cImpRetenidos _
                , Me.cImpRetenidosMN _
                , Me.cImpTrasladados _
                , Me.cImpTrasladadosMN _
                , Me.cPrecioGlobal _
                , Me.cPrecioGlobalMN _
                , Me.cImpRetGlobal _
                , Me.cImpRetGlobalMN _
                , Me.cImpTraGlobal _
                , Me.cImpTraGlobalMN _
                , cDetImpRet _
                , cDetImpTra _
                , cValorSignificativo _
                , cListaDePrecios _
                , cValorEnPuntos _
                , cIdCompraE _
                , cIdCompraD _
                , cMoneda _
                , cTipoCambio _
                , cPermitirFracciones _
                , cPermiteFracciones _
                , cPermiteCambiarCantidad _
                , cPermiteCambiarImporte _
                , cPermiteCambiarDescripcion _
                , cKitArmado _
                , cRequiereSP _
                , cCantidadSP _
                , cProductoSobrePedido _
                , ArrSubPro)
            ' Select and then Focus put the cursor back in the entry box for the next entry.
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub

End Class
