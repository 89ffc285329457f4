Imports System.Data.OleDb
Partial Public Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

#Region "Declaracion de Variables"

    'Variables locales de apoyo 

    '01-Sep-2017 Hora de la Operacion
#End Region

    'Rutinas para centralizar el uso de las funciones de todas las cajas.

    Private Sub ProcesaLaCapturaDelPrecio()
        ' These TextBoxes are never shown; they only carry the operation, customer and price
        ' values into RegistrarProducto, which takes TextBox arguments.
        Dim pOperacionH As New TextBox
        Dim pTxtOperacion As New TextBox
        Dim pTxtCliente As New TextBox

        Dim pPrecioPorUnidad As New TextBox
        Dim pPrecioPorUnidadMN As New TextBox

        Dim aPrecioPorUnidad As Decimal = 0
        Dim aPrecioPorUnidadMN As Decimal = 0

        ' Amounts that start at zero: the g values are read from the grid row, and the a values
        ' are the recalculated results for the line.
        Dim cUnidadCapturada As Decimal = 0
        Dim gPrecioPorUnidad As Decimal = 0
        Dim gPrecioPorUnidadMN As Decimal = 0
        Dim gPorcentajeDescuento As Decimal = 0

        Dim aDescuento As Decimal = 0
        Dim aDescuentoMN As Decimal = 0

        Dim aPrecioFinal As Decimal = 0
        Dim aPrecioFinalMN As Decimal = 0

        Dim aImpRetenidos As Decimal = 0, aImpRetenidosMN As Decimal = 0
        Dim aImpTrasladados As Decimal = 0, aImpTrasladadosMN As Decimal = 0

        Dim aPrecioGlobal As Decimal = 0, aPrecioGlobalMN As Decimal = 0
        Dim aImpRetGlobal As Decimal = 0, aImpRetGlobalMN As Decimal = 0
        Dim aImpTraGlobal As Decimal = 0, aImpTraGlobalMN As Decimal = 0

        ' Two-dimensional copies of one row's tax detail, shaped (field 0 to 5, tax number), so
        ' the tax number can grow with ReDim Preserve.
        Dim aDetImpRet(,) As Object = Nothing, aDetImpTra(,) As Object = Nothing

        pTxtOperacion.Text = pOperacion
        ' IIf evaluates both branches and yields an empty text when no customer is set, so
        ' RegistrarProducto receives either the customer number or "".
        pTxtCliente.Text = IIf(pCliente > 0, pCliente, "") '18 Ene 2018
        ' Cells that are not numeric leave the matching local at 0; a price of 0 in column 6 later
        ' skips the whole recalculation.
        If IsNumeric(dgvCaja.Item(4, cNumeroDeRenglon).Value) Then
            cUnidadCapturada = dgvCaja.Item(4, cNumeroDeRenglon).Value
        End If

        If IsNumeric(dgvCaja.Item(6, cNumeroDeRenglon).Value) Then
            gPrecioPorUnidad = dgvCaja.Item(6, cNumeroDeRenglon).Value
        End If
        If IsNumeric(dgvCaja.Item(7, cNumeroDeRenglon).Value) Then
            gPrecioPorUnidadMN = dgvCaja.Item(7, cNumeroDeRenglon).Value
        End If
        If IsNumeric(dgvCaja.Item(8, cNumeroDeRenglon).Value) Then
            gPorcentajeDescuento = dgvCaja.Item(8, cNumeroDeRenglon).Value
        End If

        'Si hubiese detalle de impuestos retenidos
        If Not IsNothing(cDetImpRet) Then
            ' Copies row cNumeroDeRenglon out of the 3-D array and widens the 2-D copy by one tax
            ' per pass; any exception is discarded, which may leave only part of the detail
            ' copied.
            Try
                ' Upper bound of the tax-number dimension; for example, an upper bound of 1 gives
                ' two passes and leaves aDetImpRet shaped (0 To 5, 0 To 1).
                Dim IRet As Integer = UBound(cDetImpRet, 3)
                For ilr = 0 To IRet
                    If IsNothing(aDetImpRet) Then
                        ReDim aDetImpRet(0 To 5, 0 To 0)
                    Else
                        ReDim Preserve aDetImpRet(0 To 5, 0 To UBound(aDetImpRet, 2) + 1)
                    End If
                    aDetImpRet(0, ilr) = cDetImpRet(cNumeroDeRenglon, 0, ilr)
                    aDetImpRet(1, ilr) = cDetImpRet(cNumeroDeRenglon, 1, ilr)
                    aDetImpRet(2, ilr) = cDetImpRet(cNumeroDeRenglon, 2, ilr)
                    aDetImpRet(3, ilr) = cDetImpRet(cNumeroDeRenglon, 3, ilr)
                    aDetImpRet(4, ilr) = cDetImpRet(cNumeroDeRenglon, 4, ilr)
                    aDetImpRet(5, ilr) = cDetImpRet(cNumeroDeRenglon, 5, ilr)
                Next
            Catch ex As Exception

            End Try

        End If

        ' Same copy for the transferred taxes, with the same discarded-exception behaviour.
        If Not IsNothing(cDetImpTra) Then
            Try
                Dim ITra As Integer = UBound(cDetImpTra, 3)
                For ilt = 0 To ITra
                    If IsNothing(aDetImpTra) Then
                        ReDim aDetImpTra(0 To 5, 0 To 0)
                    Else
                        ReDim Preserve aDetImpTra(0 To 5, 0 To UBound(aDetImpTra, 2) + 1)
                    End If
                    aDetImpTra(0, ilt) = cDetImpTra(cNumeroDeRenglon, 0, ilt)
                    aDetImpTra(1, ilt) = cDetImpTra(cNumeroDeRenglon, 1, ilt)
                    aDetImpTra(2, ilt) = cDetImpTra(cNumeroDeRenglon, 2, ilt)
                    aDetImpTra(3, ilt) = cDetImpTra(cNumeroDeRenglon, 3, ilt)
                    aDetImpTra(4, ilt) = cDetImpTra(cNumeroDeRenglon, 4, ilt)
                    aDetImpTra(5, ilt) = cDetImpTra(cNumeroDeRenglon, 5, ilt)
                Next
            Catch ex As Exception

            End Try

        End If


        ' Converts the typed price in the direction of the sale currency. For a foreign-currency
        ' sale at rate 20, typing 100 gives 100 in sale currency and 2000 MN. For a national sale,
        ' the typed value is the MN amount and is divided by the rate. Text that is not numeric
        ' leaves the typed side at 0, and a rate of 0 makes the Decimal division throw.
        If pMonedaVenta = pMonedaNacional Then

            If IsNumeric(tbCaptura.Text) Then
                aPrecioPorUnidadMN = tbCaptura.Text
            End If
            aPrecioPorUnidad = aPrecioPorUnidadMN / pTipoCambio
        Else
            If IsNumeric(tbCaptura.Text) Then
                aPrecioPorUnidad = tbCaptura.Text
            End If
            aPrecioPorUnidadMN = aPrecioPorUnidad * pTipoCambio
        End If

        ' Everything below runs only when the typed price is above 0 and at most 9999999.99;
        ' otherwise the capture is neither recalculated, recorded nor reset.
        If aPrecioPorUnidad > 0 And aPrecioPorUnidad <= 9999999.99 Then

            ' The a* locals after the discount percentage start at zero. They are the amounts that
            ' the steps below write to the grid, the totals and the record.
            TrabajarPrecioDirecto(pMonedaNacional, pMonedaVenta, pTipoCambio, 1, cCantidad, aPrecioPorUnidad, aPrecioPorUnidadMN, gPorcentajeDescuento, aDescuento, aDescuentoMN, aPrecioFinal, aPrecioFinalMN, aImpRetenidos, aImpRetenidosMN, aImpTrasladados, aImpTrasladadosMN, aPrecioGlobal, aPrecioGlobalMN, aImpRetGlobal, aImpRetGlobalMN, aImpTraGlobal, aImpTraGlobalMN, aDetImpRet, aDetImpTra)

            '20 Dic 2017 Detallados de impuestos
            If Not IsNothing(aDetImpRet) Then
                ' Writes the recalculated tax detail back into row cNumeroDeRenglon. An exception,
                ' such as a tax number beyond the array's third dimension, is silently dropped.
                Try
                    Dim IRet As Integer = UBound(aDetImpRet, 2)
                    For ilr = 0 To IRet
                        cDetImpRet(cNumeroDeRenglon, 0, ilr) = aDetImpRet(0, ilr)
                        cDetImpRet(cNumeroDeRenglon, 1, ilr) = aDetImpRet(1, ilr)
                        cDetImpRet(cNumeroDeRenglon, 2, ilr) = aDetImpRet(2, ilr)
                        cDetImpRet(cNumeroDeRenglon, 3, ilr) = aDetImpRet(3, ilr)
                        cDetImpRet(cNumeroDeRenglon, 4, ilr) = aDetImpRet(4, ilr)
                        cDetImpRet(cNumeroDeRenglon, 5, ilr) = aDetImpRet(5, ilr)
                    Next
                Catch ex As Exception

                End Try

            End If

            '20 Dic 2017 Detallados de impuestos
            If Not IsNothing(aDetImpTra) Then
                Try
                    Dim ITra As Integer = UBound(aDetImpTra, 2)
                    For ilt = 0 To ITra
                        cDetImpTra(cNumeroDeRenglon, 0, ilt) = aDetImpTra(0, ilt)
                        cDetImpTra(cNumeroDeRenglon, 1, ilt) = aDetImpTra(1, ilt)
                        cDetImpTra(cNumeroDeRenglon, 2, ilt) = aDetImpTra(2, ilt)
                        cDetImpTra(cNumeroDeRenglon, 3, ilt) = aDetImpTra(3, ilt)
                        cDetImpTra(cNumeroDeRenglon, 4, ilt) = aDetImpTra(4, ilt)
                        cDetImpTra(cNumeroDeRenglon, 5, ilt) = aDetImpTra(5, ilt)
                    Next
                Catch ex As Exception

                End Try

            End If

            ' Each grid helper targets the last grid row and also receives the matching c* field.
            ' The cells were read from cNumeroDeRenglon, so the two agree only when the row being
            ' priced is the last one.
            MuevePrecioPorUnidadAlGrid(aPrecioPorUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidad)
            MuevePrecioPorUnidadMNAlGrid(aPrecioPorUnidadMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidadMN)
            MueveDescuentoAlGrid(gPorcentajeDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cPorcentajeDescuento)
            MueveImporteDescontadoAlGrid(aDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cDescuento)
            MueveImporteDescontadoMNAlGrid(aDescuentoMN, dgvCaja.Rows.Count - 1, dgvCaja, cDescuentoMN)
            MuevePrecioFinalAlGrid(aPrecioFinal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinal)
            MuevePrecioFinalMNAlGrid(aPrecioFinalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinalMN)
            MueveImpRetAlGrid(aImpRetenidos, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidos)
            MueveImpRetMNAlGrid(aImpRetenidosMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidosMN)
            MueveImpTraAlGrid(aImpTrasladados, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladados)
            MueveImpTraMNAlGrid(aImpTrasladadosMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladadosMN)
            MuevePrecioGlobalAlGrid(aPrecioGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobal)
            MuevePrecioGlobalMNAlGrid(aPrecioGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobalMN)
            MueveImpRetGlobalAlGrid(aImpRetGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobal)
            MueveImpRetGlobalMNAlGrid(aImpRetGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobalMN)
            MueveImpTraGlobalAlGrid(aImpTraGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobal)
            MueveImpTraGlobalMNAlGrid(aImpTraGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobalMN)


            ' Stores the tax detail under the last row index as well, keeping the 3-D arrays
            ' aligned with the grid rows.
            MueveDetalleImpuestosRetenidosAlArray(aDetImpRet, dgvCaja.Rows.Count - 1, cDetImpRet)
            MueveDetalleImpuestosTrasladadosAlArray(aDetImpTra, dgvCaja.Rows.Count - 1, cDetImpTra)

            ' Adds this line's final and global amounts, in both currencies, to the running-total
            ' boxes.
            AcumulaImportesEnTotales(pMonedaVenta, pTipoCambio, aPrecioFinal, aPrecioFinalMN, aPrecioGlobal, aPrecioGlobalMN, aImpRetGlobal, aImpRetGlobalMN, aImpTraGlobal, aImpTraGlobalMN, tbPrecioO, tbTotalO, tbPrecioP, tbTotalP, tbPrecioD, tbTotalD, lblNDC)
            ' ii is passed to RegistrarProducto with its default value of 0.
            Dim ii As Integer
            ' Keeps only the date part of the operation date and appends the current clock time;
            ' the resulting "yyyy-MM-dd HH:mm:ss" text is converted back to a Date under the
            ' current culture.
            pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss") '01-Sep-2017 Hora de la operacion
            ' Records the line from the c* fields and the a* tax detail. This must run before
            ' LimpiarCamposDeCapturaPorProducto clears those fields.
            RegistrarProducto(Programa, pBaseDeDatos, pServidor, pMonedaVenta, pTipoCambio, pFechaDeOperacion, pAlmacen, ii, pCaja, pUsuario, cNumeroDeRegistro, pOperacionH, pTxtOperacion, pIdVentaE, pTxtCliente, pPrecioPorUnidad, pPrecioPorUnidadMN, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cMoneda, cTipoCambio, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos, cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, aDetImpRet, aDetImpTra)

            ' Puts the capture-stage indicator back to 0, so the next input starts a new product.
            tbProcesoDeCaptura.Text = 0

            ' Hides the price list and brings the free-text capture box back, empty and ready for
            ' input.
            cboPrecio.Items.Clear()
            cboPrecio.Visible = False
            cboPrecio.Enabled = False

            tbCaptura.Text = ""
            tbCaptura.Visible = True
            tbCaptura.Enabled = True

            dgvCaja.AutoResizeColumns()

            ' Writes cIdDetalle to the current row after registration and before the per-product
            ' fields are cleared, so the grid gets the value left by RegistrarProducto.
            MueveIdDetalleAlGrid(cIdDetalle, cNumeroDeRenglon, dgvCaja, cIdDetalle)
            ' Resets every per-product field, including the tax detail arrays and ArrSubPro, so
            ' the next product starts clean.
            LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

            tbCaptura.Select()
            tbCaptura.Focus()

            ' With at least one row recorded, the capture box becomes read-only and leaves the tab
            ' order while Accept is enabled. An empty grid reverses all three.
            If dgvCaja.Rows.Count > 0 Then
                oProcGenerales.PintaFondoDelObjeto(tbCaptura, System.Drawing.SystemColors.Window, pTecladoEnPantalla)
                tbCaptura.ReadOnly = True
                tbCaptura.TabStop = False
                btnAceptar.Enabled = True
            Else
                tbCaptura.ReadOnly = False
                tbCaptura.TabStop = True
                btnAceptar.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Prepares the control for a new sale by emptying the grid and totals and restoring the
    ''' capture controls. Call it before the first product of each operation, because it also clears
    ''' the per-product fields and the tracking lists.
    ''' </summary>
    Public Sub ControlesEnInicioDeOperacion()

        pProcesarManual = True
        dgvCaja.Rows.Clear()
        tbCaptura.Enabled = True : tbCaptura.Visible = True
        cboPrecio.Visible = False
        cboPrecio.Enabled = False
        cboPrecio.Text = ""

        ' The totals restart at "0.00" because the running-total step adds to these displayed
        ' values.
        tbPrecioO.Text = "0.00" : tbTotalO.Text = "0.00" : tbPrecioP.Text = "0.00" : tbTotalP.Text = "0.00" : tbPrecioD.Text = "0.00" : tbTotalD.Text = "0.00"

        ListaOriginal = Nothing : ListaUtilizada = Nothing : ArrGridCaja = Nothing
        tbRegistros.Text = 0 : tbArticulos.Text = 0
        ' Clears the per-product fields here too, so nothing left over from an unfinished capture
        ' leaks into the new operation.
        LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

    End Sub
    ''' <summary>
    ''' Turns the grid and the Accept button on or off together.
    ''' </summary>
    Private Sub HabilitaBotonesYGrid(Habilitar As Boolean)

        dgvCaja.Enabled = Habilitar
        btnAceptar.Enabled = Habilitar
    End Sub

    'Lecturas y asignaciones iniciales
    Public Sub LecturasYAsignacionesIniciales()

        ' Loads the register and customer data for the current operation.
        ' CrearDefinicionGridVentas must run first, because the capture code reads grid columns by
        ' position.
        Dim oReaderCaja As OleDb.OleDbDataReader = Nothing

        CrearDefinicionGridVentas(dgvCaja)

        ' Queries the register by warehouse and register number. With no rows, only the critical
        ' message is shown and MostrarCodigoDeProducto keeps its previous value.
        oReaderCaja = oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)
        If oReaderCaja.HasRows Then
            dtCaja.Load(oReaderCaja)

            ' Only the first returned row is used.
            MostrarCodigoDeProducto = dtCaja.Rows(0)("MostrarCodigoDeProducto")
        Else
            MsgBox("Ocurrio un error al consultar el registro de caja. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL CONSULTAR DATOS CAJA")
        End If
        ' The register reader is closed whether or not it returned rows.
        oReaderCaja.Close()
        oReaderCaja = Nothing

        ' The customer query runs only for a positive customer number, and dtCliente is loaded
        ' only when that query returns rows.
        If pCliente > 0 Then
            oReaderCaja = oMantClientes.ConsultaDatosClientes(pBaseDeDatos, pServidor, pCliente)
            If oReaderCaja.HasRows Then
                dtCliente.Load(oReaderCaja)
            End If
            oReaderCaja.Close()
            oReaderCaja = Nothing
        End If
    End Sub


    Private Sub MostrarElUltimoRegistroCapturado()

        ' Scrolls so the last row is the first one displayed. On an empty grid the index is -1,
        ' which the property rejects with an exception.
        dgvCaja.FirstDisplayedScrollingRowIndex = dgvCaja.Rows.Count - 1

    End Sub


End Class
