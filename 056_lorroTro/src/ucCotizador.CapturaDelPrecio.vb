Imports System.Data
Imports System.Data.SqlClient
Imports clsNumDeSerie
Imports aviCorteDeCaja.clsCorteDeCaja
Imports aviCorteDeCaja.clsEventualidades
Imports System.Drawing.Printing
Imports lorroTro.clsImprimirComprobantePago
Imports lorroTro.mdlProcesosGlobales
Imports CLAVIC
Imports clsDesgloseDelIVA
Imports Addaptive.DotNet7
Imports clsLevantaPDFXML


Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

#Region "DeclaraciChoVariablesDeUsoGlobal"

    'PARA LA PARTIDA ACTUAL

#End Region

#Region "ProcesoDeCapturaDePrecio"
    ''' <summary>
    ''' Recalculates and saves the current line from a typed price. It reads the line's current
    ''' values from the grid, converts the typed price to both currencies, and lets
    ''' TrabajarPrecioDirecto compute discount, final price and taxes. It then writes the results to
    ''' the tax arrays, grid and totals, saves through RegistrarProducto, and returns the screen to
    ''' empty product capture.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelPrecio()
        ''Metodo para controlar la captura del importe del producto en lugar de la cantidad

        Dim PrecioPorUnidad As Decimal = 0
        Dim PrecioPorUnidadMN As Decimal = 0
        Dim PorcentajeDescuento As Decimal = 0
        Dim ImporteDescontado As Decimal = 0
        Dim ImporteDescontadoMN As Decimal = 0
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
        Dim DetImpRet(,) As Object = Nothing
        Dim DetImpTra(,) As Object = Nothing

        ' Columns 4, 6, 7 and 8 hold unit price MN, final price, final price MN and discount
        ' percentage. A non-numeric cell leaves the local at zero. The column 4 value survives
        ' only when the quotation is in national currency and the typed text is not numeric; every
        ' other path overwrites it below.
        If IsNumeric(dgvCaja.Item(4, cNumeroDeRenglon).Value) Then
            PrecioPorUnidadMN = CDec(dgvCaja.Item(4, cNumeroDeRenglon).Value)
        End If

        If IsNumeric(dgvCaja.Item(6, cNumeroDeRenglon).Value) Then
            PrecioFinal = CDec(dgvCaja.Item(6, cNumeroDeRenglon).Value)
        End If
        If IsNumeric(dgvCaja.Item(7, cNumeroDeRenglon).Value) Then
            PrecioFinalMN = CDec(dgvCaja.Item(7, cNumeroDeRenglon).Value)
        End If
        If IsNumeric(dgvCaja.Item(8, cNumeroDeRenglon).Value) Then
            PorcentajeDescuento = CDec(dgvCaja.Item(8, cNumeroDeRenglon).Value)
        End If

        ' Copies this row's slice of cDetImpRet into DetImpRet so TrabajarPrecioDirecto works on a
        ' per-line array. UBound on dimension 3 gives the last tax entry index. Any exception in
        ' the loop is discarded, and the copy ends where it stopped.
        If Not IsNothing(cDetImpRet) Then
            Try
                Dim u As Integer = UBound(cDetImpRet, 3)
                Dim t As Integer = 0
                While t <= u
                    If IsNothing(DetImpRet) Then
                        ReDim DetImpRet(5, 0)
                    Else
                        ReDim Preserve DetImpRet(5, UBound(DetImpRet, 2) + 1)
                    End If
                    DetImpRet(0, t) = cDetImpRet(cNumeroDeRenglon, 0, t)
                    DetImpRet(1, t) = cDetImpRet(cNumeroDeRenglon, 1, t)
                    DetImpRet(2, t) = cDetImpRet(cNumeroDeRenglon, 2, t)
                    DetImpRet(3, t) = cDetImpRet(cNumeroDeRenglon, 3, t)
                    DetImpRet(4, t) = cDetImpRet(cNumeroDeRenglon, 4, t)
                    DetImpRet(5, t) = cDetImpRet(cNumeroDeRenglon, 5, t)
                    t = t + 1
                End While

            Catch ex As Exception
            End Try
        End If
        ' Same copy for the transferred-tax slice of cDetImpTra into DetImpTra.
        If Not IsNothing(cDetImpTra) Then
            Try
                Dim u As Integer = UBound(cDetImpTra, 3)
                Dim t As Integer = 0
                While t <= u
                    If IsNothing(DetImpTra) Then
                        ReDim DetImpTra(5, 0)
                    Else
                        ReDim Preserve DetImpTra(5, UBound(DetImpTra, 2) + 1)
                    End If
                    DetImpTra(0, t) = cDetImpTra(cNumeroDeRenglon, 0, t)
                    DetImpTra(1, t) = cDetImpTra(cNumeroDeRenglon, 1, t)
                    DetImpTra(2, t) = cDetImpTra(cNumeroDeRenglon, 2, t)
                    DetImpTra(3, t) = cDetImpTra(cNumeroDeRenglon, 3, t)
                    DetImpTra(4, t) = cDetImpTra(cNumeroDeRenglon, 4, t)
                    DetImpTra(5, t) = cDetImpTra(cNumeroDeRenglon, 5, t)
                    t = t + 1
                End While

            Catch ex As Exception
            End Try
        End If


        ' Worked example with pTdCSel = 20. For a national-currency quotation, typing 100 gives
        ' PrecioPorUnidadMN 100 and PrecioPorUnidad 5. Otherwise, typing 5 gives PrecioPorUnidad 5
        ' and PrecioPorUnidadMN 100.
        If pMonedaCotizacion = pMonedaNacional Then
            'Dividir el precio por el Tipo de Cambio del producto

            If IsNumeric(tbCaptura.Text) Then
                PrecioPorUnidadMN = CDec(tbCaptura.Text)
            End If
            PrecioPorUnidad = PrecioPorUnidadMN / pTdCSel
        Else
            If IsNumeric(tbCaptura.Text) Then
                PrecioPorUnidad = CDec(tbCaptura.Text)
            End If
            PrecioPorUnidadMN = PrecioPorUnidad * pTdCSel
        End If
        ' The range is tested on the national-currency price. A zero, negative or larger price
        ' skips everything below with no message, so nothing is recalculated or saved and the
        ' typed text stays in tbCaptura.
        If PrecioPorUnidadMN > 0 And PrecioPorUnidadMN <= 9999999.99 Then

            ' Receives the fixed value 1, the line quantity cCantidad, both unit prices, the
            ' discount percentage and the per-line tax arrays. The same locals are what the
            ' following steps copy into the tax arrays, the grid and the totals.
            TrabajarPrecioDirecto(pMonedaNacional, pMonedaCotizacion, pTdCSel, 1, cCantidad, PrecioPorUnidad, PrecioPorUnidadMN, PorcentajeDescuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetenidos, ImpRetenidosMN,
                                  ImpTrasladados, ImpTrasladadosMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra)

            'Registrar los Impuestos Detallados por Producto
            If Not IsNothing(DetImpRet) Then
                ' Writes the per-line retained-tax detail back into this row's slice of
                ' cDetImpRet. UBound on dimension 2 is the last tax entry index; an error ends the
                ' copy silently.
                Try
                    Dim u As Integer = UBound(DetImpRet, 2)
                    Dim t As Integer = 0
                    While t <= u
                        cDetImpRet(cNumeroDeRenglon, 0, t) = DetImpRet(0, t)
                        cDetImpRet(cNumeroDeRenglon, 1, t) = DetImpRet(1, t)
                        cDetImpRet(cNumeroDeRenglon, 2, t) = DetImpRet(2, t)
                        cDetImpRet(cNumeroDeRenglon, 3, t) = DetImpRet(3, t)
                        cDetImpRet(cNumeroDeRenglon, 4, t) = DetImpRet(4, t)
                        cDetImpRet(cNumeroDeRenglon, 5, t) = DetImpRet(5, t)

                        t = t + 1
                    End While
                Catch ex As Exception
                End Try
            End If

            ' Same write-back of the transferred-tax detail into cDetImpTra.
            If Not IsNothing(DetImpTra) Then
                Try
                    Dim u As Integer = UBound(DetImpTra, 2)
                    Dim t As Integer = 0
                    While t <= u
                        cDetImpTra(cNumeroDeRenglon, 0, t) = DetImpTra(0, t)
                        cDetImpTra(cNumeroDeRenglon, 1, t) = DetImpTra(1, t)
                        cDetImpTra(cNumeroDeRenglon, 2, t) = DetImpTra(2, t)
                        cDetImpTra(cNumeroDeRenglon, 3, t) = DetImpTra(3, t)
                        cDetImpTra(cNumeroDeRenglon, 4, t) = DetImpTra(4, t)
                        cDetImpTra(cNumeroDeRenglon, 5, t) = DetImpTra(5, t)

                        t = t + 1

                    End While
                Catch ex As Exception
                End Try
            End If

            ' These calls target the last grid row, while the reads above used cNumeroDeRenglon.
            ' The two must be the same row for the new values to land on the line that was read.
            MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidad)
            MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidadMN)
            MueveDescuentoAlGrid(PorcentajeDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cPorcentajeDescuento)
            MueveImporteDescontadoAlGrid(ImporteDescontado, dgvCaja.Rows.Count - 1, dgvCaja, cDescuento)
            MueveImporteDescontadoMNAlGrid(ImporteDescontadoMN, dgvCaja.Rows.Count - 1, dgvCaja, cDescuentoMN)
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

            ' Hands the per-line tax detail to the last grid row's slot of the class-level arrays.
            MueveDetalleImpuestosRetenidosAlArray(DetImpRet, dgvCaja.Rows.Count - 1, cDetImpRet)
            MueveDetalleImpuestosTrasladadosAlArray(DetImpTra, dgvCaja.Rows.Count - 1, cDetImpTra)

            ' Receives both the quote-currency text boxes and the MN text boxes, so both sets of
            ' totals are passed the amounts of this line.
            AcumulaImportesEnTotales(pMonedaCotizacion, pTdCSel, PrecioPorUnidad, PrecioPorUnidadMN, PorcentajeDescuento,
                                     ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, PrecioGlobal, PrecioGlobalMN,
                                     ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, 0,
                                     tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta,
                                     tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)

            ' A new TextBox that is never placed on the form, used only as an argument to
            ' RegistrarProducto.
            Dim TextBoxCorrecto As New TextBox
            Dim RegistroCorrecto As Integer = 0
            ' Formats the stored day and the current time as text and parses them back, so the day
            ' part is kept and the time becomes the time of the save. The field keeps this value
            ' for later saves.
            pFechaDeOperacion = CDate(Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss"))
            ' Called after the grid steps, and it is passed the class-level c fields rather than
            ' the locals, except for the tax detail arrays DetImpRet and DetImpTra.
            RegistrarProducto(Programa, pBaseDeDatos, pServidor, pMonedaCotizacion, pTdCSel, pFechaDeOperacion, pAlmacen, pCotizador, RegistroCorrecto, pNombreDeUsuario, cNumeroDeRegistro,
                    tbCotizacion, TextBoxCorrecto, pIdCotizacionE, tbCliente, tbVendedor, tbPorcentajeComision, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad,
                    cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cMoneda, cTipoCambio,
                    cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos,
                    cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro,
                                    DetImpRet, DetImpTra)
            ' Shows the quotation id held in pIdCotizacionE once RegistrarProducto has run.
            tbIdCotizacion.Text = pIdCotizacionE

            ' Setting the capture stage back to 0 is what lets ClicEnBtnF1 act again.
            tbProcesoDeCaptura.Text = 0
            ' Hides and empties the price list and brings back the free-text capture box for the
            ' next product.
            cboPrecio.Items.Clear()
            cboPrecio.Visible = False
            cboPrecio.Enabled = False

            tbCaptura.Text = ""
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            dgvCaja.AutoResizeColumns()

            ' Must run before LimpiarCamposDeCapturaPorProducto, which receives cIdDetalle among
            ' the per-line fields.
            MueveIdDetalleAlGrid(cIdDetalle, cNumeroDeRenglon, dgvCaja, cIdDetalle)

            ' Runs last because the grid moves, totals and RegistrarProducto above all read these
            ' per-line fields.
            LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie,
                    cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                    cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN,
                    cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN,
                    cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio,
                    cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte,
                    cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

            ''Llevar el cursor de Captura al final del Textbox
            tbCaptura.Select()
            tbCaptura.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Puts UltimoProducto back into the capture box and reprocesses it through
    ''' ProcesaLaCapturaDelProducto. This happens only when tbProcesoDeCaptura is 0. The text is
    ''' compared with the number 0, so it is converted to a number first, and "0" and "00" both
    ''' pass.
    ''' </summary>
    Private Sub ClicEnBtnF1()
        ''A partir del renglon seleccionado, te coloca en el textbox de captura, las carateristicas del producto seleccionado
        If tbProcesoDeCaptura.Text = 0 Then
            ' With no product to reload, the clerk gets a warning and the capture box is left
            ' untouched.
            If IsNothing(UltimoProducto) Then
                MsgBox("No hay un producto registrado que procesar", MsgBoxStyle.Exclamation, "NO HAY PRODUCTO PROCESADO")
                Exit Sub
            End If
            ''Se coloca la clave del producto que se selecciono por medio del Renglon en el TextBox de la captura
            tbCaptura.Text = UltimoProducto.ToString.Trim
            ' The register button is disabled before the product is reprocessed; nothing in this
            ' method enables it again.
            btnRegistrar.Enabled = False

            ''Te procesa y despliega todas las caracteristicas de ese Producto
            ProcesaLaCapturaDelProducto(tbCaptura.Text)
        End If


    End Sub

    ''' <summary>
    ''' Sets up the controls for a quotation that was reopened. The quotation selector is locked so
    ''' another one cannot be loaded over it. The vendor, client, product capture and grid are
    ''' opened, and the cursor starts on the vendor field.
    ''' </summary>
    Private Sub ControlesCotizacionRecuperada()
        tbCotizacionRegistrada.Enabled = False
        btnCotizacion.Enabled = False
        tbVendedor.Enabled = True
        btnVendedor.Enabled = True
        tbCliente.Enabled = True
        btnCliente.Enabled = True

        HabilitarCheckBox(True)
        ' Reads the saved manual-processing choice from the per-user Visual Basic settings. The
        ' default of 1 converts to CheckState.Checked, so the box starts ticked when nothing was
        ' saved.
        chbProcesarManual.CheckState = GetSetting("AVI7", "OPVIS", "manual", 1)
        tbCaptura.Enabled = True
        tbCaptura.Visible = True
        tbCaptura.Enabled = True
        ' The price list stays hidden because capture restarts at the product stage.
        cboPrecio.Visible = False
        cboPrecio.Enabled = False
        dgvCaja.Enabled = True
        ' Focus goes to the vendor first, since vendor and client are the fields reopened for
        ' editing.
        tbVendedor.Select()
        tbVendedor.Focus()

    End Sub

#End Region
End Class
