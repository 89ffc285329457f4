Imports clsProcGenerales.clsProcGenerales
Imports clsCapturarSubProducto.CapturarSubProducto
Imports clsBuscarP.BuscarProducto
Imports clsBuscarXP.BuscarProducto
Imports clsNumDeSerie.CapturaNumSerie
Imports clsCrearNDCPS.CrearNDCPS
Imports clsContextosGenerales.clsContextosGenerales
Imports clsImprimirNotaDeCredito.ImprimirNotaDeCredito.TipoDeComprobante
Partial Public Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

    Private Sub tbCaptura_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbCaptura.KeyPress
        ' tbProcesoDeCaptura.Text holds the current capture step: 0 or 5 for the code, 1 for the
        ' description, 2 for the quantity and 3 for the price. Comparing it with numbers relies on
        ' VB converting the text implicitly. Keys are uppercased first, so the filters see one
        ' case.
        Dim TeclaPresionada As Int16 = Asc(UCase(e.KeyChar))

        ' Escape moves back one step. Each branch blanks the grid cell of the step being undone
        ' and reloads the earlier value into tbCaptura for editing.
        If TeclaPresionada = 27 Then
            If tbProcesoDeCaptura.Text = 0 Then
                If tbCaptura.Text.Trim > "" Then
                    ' A numeric value in column 6 of the last row means that row got past the
                    ' price step. In that case only the typed text is dropped. Otherwise the
                    ' half-built row is removed and the item fields are reset.
                    If dgvCaja.Rows.Count > 0 AndAlso IsNumeric(dgvCaja.Item(6, dgvCaja.Rows.Count - 1).Value) Then
                        tbCaptura.Text = ""
                        HabilitaBotonesYGrid(True)
                    Else
                        tbCaptura.Text = ""
                        LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                        ' The row in progress is always the last one, so RemoveAt uses Count - 1.
                        ' Column 1 is blanked first.
                        If dgvCaja.Rows.Count > 0 Then
                            dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                            dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                        End If
                        HabilitaBotonesYGrid(True)
                    End If
                End If
            ElseIf tbProcesoDeCaptura.Text = 1 Then
                dgvCaja.Item(3, cNumeroDeRenglon).Value = ""
                tbProcesoDeCaptura.Text = 0
                tbCaptura.Text = cProducto
                oProcGenerales.SeleccionaElTexto(tbCaptura)
            ElseIf tbProcesoDeCaptura.Text = 2 Then
                Try
                    dgvCaja.Item(4, cNumeroDeRenglon).Value = ""
                Catch ex As Exception
                End Try

                ' Leaving the quantity step closes the scale port so it stops being read. A close
                ' failure is ignored so the step change still happens.
                Try
                    timer.Stop()
                    If serialPort.IsOpen Then serialPort.Close()
                Catch ex As Exception
                End Try

                ' If the description is editable, Escape returns to that step. Otherwise there is
                ' no earlier editable step, so the row is discarded as at step 0.
                If cPermiteCambiarDescripcion Then
                    tbProcesoDeCaptura.Text = 1
                    tbCaptura.Text = cDescripcion
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                Else
                    tbProcesoDeCaptura.Text = 0
                    tbCaptura.Text = ""
                    LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                    If dgvCaja.Rows.Count > 0 Then
                        dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                        dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                    End If
                    HabilitaBotonesYGrid(True)
                End If
            ElseIf tbProcesoDeCaptura.Text = 3 Then
                ' Undoing the price blanks columns 6 and 17 and puts the quantity back up for
                ' editing.
                dgvCaja.Item(6, cNumeroDeRenglon).Value = ""
                dgvCaja.Item(17, cNumeroDeRenglon).Value = ""
                tbProcesoDeCaptura.Text = 2
                tbCaptura.Text = cCantidad
                oProcGenerales.SeleccionaElTexto(tbCaptura)
            End If
            ' Whatever the step, Escape hides the price list. Aceptar stays enabled only when the
            ' last row has a code in column 1, and stays off for an empty grid.
            cboPrecio.Visible = False
            cboPrecio.Enabled = False
            btnAceptar.Enabled = True
            If dgvCaja.Rows.Count > 0 Then
                If dgvCaja.Item(1, dgvCaja.Rows.Count - 1).Value = "" Then
                    btnAceptar.Enabled = False
                Else
                    btnAceptar.Enabled = True
                End If
            Else
                btnAceptar.Enabled = False
            End If
        ElseIf TeclaPresionada = 13 Then
            If Len(tbCaptura.Text.Trim) > 0 Then
                ' Enter with text sends it to the handler of the current step. Aceptar is disabled
                ' while that handler runs.
                If tbProcesoDeCaptura.Text = 0 Or tbProcesoDeCaptura.Text = 5 Then
                    UltimoProducto = tbCaptura.Text.Trim
                    btnAceptar.Enabled = False
                    ProcesaLaCapturaDelProducto(tbCaptura.Text.Trim)
                ElseIf tbProcesoDeCaptura.Text = 1 Then
                    btnAceptar.Enabled = False
                    ProcesaLaCapturaDeLaDescripcion(tbCaptura.Text)
                ElseIf tbProcesoDeCaptura.Text = 2 Then
                    btnAceptar.Enabled = False
                    ' With a scale, polling stops and the box becomes editable again before the
                    ' reading is used. The timer is stopped before the port closes.
                    If pUsarBascula Then
                        timer.Stop()
                        tbCaptura.ReadOnly = False
                        If serialPort.IsOpen Then
                            serialPort.Close()
                        End If
                    End If
                    ' Unit suffixes from the scale are stripped, so "1.250KG" becomes "1.250".
                    ' Text that is still not numeric is replaced with "1.000" instead of being
                    ' processed.
                    If IsNumeric(Replace(Replace(Replace(tbCaptura.Text, "OZ", ""), "LB", ""), "KG", "")) Then
                        ProcesaLaCapturaDeLaCantidad(Replace(Replace(Replace(tbCaptura.Text, "OZ", ""), "LB", ""), "KG", ""))
                    Else
                        tbCaptura.Text = "1.000"
                    End If
                ElseIf tbProcesoDeCaptura.Text = 3 Then
                    btnAceptar.Enabled = False
                    ProcesaLaCapturaDelPrecio()
                    btnAceptar.Enabled = True
                End If
            Else
                ' Enter on an empty box at step 0 calls btnRegistrarClick. At any other step it
                ' shows which value is missing, and the step does not change.
                If tbProcesoDeCaptura.Text = 0 Then
                    btnRegistrarClick()
                    btnAceptar.Enabled = True
                ElseIf tbProcesoDeCaptura.Text = 5 Then
                    MsgBox("Debe especificar el codigo del producto", vbExclamation, "CODIGO DEL PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 1 Then
                    MsgBox("Debe especificar la descripcion del producto", vbExclamation, "DESCRIPCION DEL PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 2 Then
                    MsgBox("Debe especificar la cantidad de producto", vbExclamation, "CANTIDAD DE PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 3 Then
                    MsgBox("Debe especificar el precio por unidad del producto", vbExclamation, "PRECIO POR UNIDAD DEL PRODUCTO")
                End If
            End If
        ElseIf tbProcesoDeCaptura.Text = 0 Then
            If TeclaPresionada <> oProcGenerales.SoloLetrasYNumeros(TeclaPresionada, False, True, True, False) Then
                e.Handled = True
            End If
        ElseIf tbProcesoDeCaptura.Text = 1 Then

        ElseIf tbProcesoDeCaptura.Text = 2 Then
            If cPermiteFracciones Then
                ' Backspace is always allowed. A second decimal point is rejected: with "2.5"
                ' typed, another "." is blocked.
                If TeclaPresionada = 8 Then

                ElseIf TeclaPresionada = 46 Then
                    If tbCaptura.Text.Trim.Count(Function(c As Char) c = ".") > 0 Then
                        e.Handled = True
                    Else
                        If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, True) Then
                            e.Handled = True
                        End If
                    End If
                Else
                    If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, True) Then
                        e.Handled = True
                    End If
                End If
            Else
                ' Without fractions, SoloNumeros is called with False, so the quantity filter
                ' differs from the price filter.
                If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, False) Then
                    e.Handled = True
                End If
            End If
        ElseIf tbProcesoDeCaptura.Text = 3 Then
            If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, True) Then
                e.Handled = True
            End If
        End If
        ' Enter and Escape are marked handled so the text box does no default processing of them
        ' after the step logic above.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub
    Private Sub cboPrecio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrecio.KeyPress
        ' A new unbound CheckBox is created on every key press and passed to KeyPressEnCboPrecio.
        Dim oCheckBox As New CheckBox
        Dim TeclaPresionada As Int16 = Asc(UCase(e.KeyChar))
        Me.Cursor = Cursors.WaitCursor
        ' Keeps the date part of pFechaDeOperacion and replaces its time with the current clock
        ' time. The date-time string is converted back to Date implicitly.
        pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")
        KeyPressEnCboPrecio(e, "O", pBaseDeDatos, pServidor, pMonedaVenta, pTipoCambio, pEtiquetaXP, pAlmacenNombre, pFechaDeOperacion, pIdVentaE, pFechaDeOperacion, pAlmacen, pCaja, pUsuario, cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPorcentajeDeDescuento, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, oCheckBox, dgvCaja, cNumeroDeRenglon, cNumeroDeRegistro, ElementoCombo, ArrPrecios, tbProcesoDeCaptura, tbCaptura, cboPrecio, tbPrecioO, tbTotalO, tbPrecioP, tbTotalP, tbPrecioD, tbTotalD, lblNDC)
        dgvCaja.AutoResizeColumns()
        ' After a price is chosen, a non-empty grid locks tbCaptura: read-only, out of the tab
        ' order, with Aceptar enabled. An empty grid reopens it for capture.
        If dgvCaja.Rows.Count > 0 Then
            oProcGenerales.PintaFondoDelObjeto(tbCaptura, SystemColors.Window, pTecladoEnPantalla)
            tbCaptura.ReadOnly = True
            tbCaptura.TabStop = False
            btnAceptar.Enabled = True
        Else
            tbCaptura.ReadOnly = False
            tbCaptura.TabStop = True
            btnAceptar.Enabled = False
        End If
        ' Escape in the price list returns focus to the capture box.
        If TeclaPresionada = 27 Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Focus leaving the capture box closes the scale port, so the scale is read only while the box
    ''' is in use.
    ''' </summary>
    Private Sub tbCaptura_Leave(sender As Object, e As EventArgs) Handles tbCaptura.Leave
        timer.Stop()
        If serialPort.IsOpen Then
            serialPort.Close()
        End If
    End Sub
    Private Sub ucCapturarProducto_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Chk1 As Boolean
        Dim Moneda As String
        Try
            Chk1 = GetSetting("AVI7", "COT", "MonNac", 1)
            Moneda = GetSetting("AVI7", "COT", "Moneda", "MXN")
        Catch ex As Exception
        End Try
        ' The format shows two to four decimals with thousands separators: 1234.5 becomes
        ' "1,234.50" and 1234.56789 becomes "1,234.5679".
        tbPrecioO.Text = Format(pPrecioMN, "###,###,###,##0.00##")
        tbTotalO.Text = Format(pImporteVentaMN, "###,###,###,##0.00##")
        If pUsarBascula = True Then
            ' The scale port is checked by name against the ports present on the machine. A
            ' missing port triggers a warning and paints tbCaptura orange-red as a lasting visible
            ' marker. Loading still continues.
            If Not System.IO.Ports.SerialPort.GetPortNames.Contains(pPuerto.ToString.Trim) Then
                MessageBox.Show("El puerto " & pPuerto.ToString.Trim & " no está disponible.")
                If serialPort.IsOpen Then
                    serialPort.Close()
                End If
                tbCaptura.BackColor = Color.OrangeRed
                tbCaptura.Refresh()
            End If
        End If
    End Sub
    Private Sub CamposNumericos_LostFocus(sender As Object, e As EventArgs) Handles tbCaptura.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)
    End Sub
    ''' <summary>
    ''' Repaints the capture box white when it loses focus, passing the on-screen keyboard flag to
    ''' the painter.
    ''' </summary>
    Private Sub tbCaptura_LostFocus(sender As Object, e As EventArgs) Handles tbCaptura.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)
    End Sub

    Private Sub dgvCaja_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvCaja.RowsAdded
        ' Keeps the row counter in step with the grid. The trailing 0 in the format shows "0" for
        ' an empty grid, and 1234 rows show as "1,234".
        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")
    End Sub
    Private Sub dgvCaja_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvCaja.RowsRemoved
        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")
        ' Removing the last row leaves nothing to accept, so Aceptar is disabled.
        If dgvCaja.Rows.Count = 0 Then
            btnAceptar.Enabled = False
        End If
    End Sub
    Private Sub cboPrecio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrecio.SelectedIndexChanged
        ' Remembers the selection so the key-press handler can read it after the list changes.
        ElementoCombo = cboPrecio.SelectedIndex
    End Sub
    ''' <summary>
    ''' Every step change, including those set by tbCaptura_KeyPress, runs
    ''' TextChangedEntbProcesoDeCaptura with the label and grid. The wait cursor covers that call.
    ''' </summary>
    Private Sub tbProcesoDeCaptura_TextChanged(sender As Object, e As EventArgs) Handles tbProcesoDeCaptura.TextChanged
        Me.Cursor = Cursors.WaitCursor
        TextChangedEntbProcesoDeCaptura(tbProcesoDeCaptura, lblCaptura, dgvCaja)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        ' Sends the "0P" command string to the scale port on every tick while the timer runs.
        ' DoEvents then lets pending UI messages run between ticks.
        serialPort.Write("0P")
        Application.DoEvents()
    End Sub
End Class
