Imports System.Data.SqlClient
Imports System.IO.Ports
Imports MiveRa
Imports clsAVI7N.clsDefinicionDeDatos
Imports clsProcGenerales
Imports aviAddendas

Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

#Region "Declaraciones"

#End Region

#Region "Parametros"

#End Region

#Region "Controles"
    ''' <summary>
    ''' Each function key sets the wait cursor around its call and restores the default cursor
    ''' afterwards; keys not listed here do nothing.
    ''' </summary>
    Private Sub tbCaptura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCaptura.KeyDown
        If e.KeyCode = Keys.F1 Then
            Me.Cursor = Cursors.WaitCursor
            ClicEnBtnF1()
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F2 Then
            Me.Cursor = Cursors.WaitCursor
            BuscarProducto()
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F4 Then
            Me.Cursor = Cursors.WaitCursor
            ClicEnBtnF4(pBaseDeDatos, pServidor, pAlmacen, pNombreDeUsuario)
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F5 Then
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F6 Then
            Me.Cursor = Cursors.WaitCursor
            btnF6_Click(sender, e)
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F7 Then
            Me.Cursor = Cursors.WaitCursor
            ' Reprint needs both the warehouse and the quotation boxes to hold numbers; if either
            ' is blank or non-numeric, only the warning is shown.
            If IsNumeric(tbAlmacen.Text) And IsNumeric(tbCotizacion.Text) Then
                GenerarCotizacionT(Application.StartupPath, uv_Operacion)
            Else
                MsgBox("No hay una cotizacion previa que reimprimir", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NO HAY COTIZACION PREVIA")
            End If
            ' Focus goes back to whichever capture control is visible, because the price step may
            ' show cboPrecio in place of tbCaptura.
            If tbCaptura.Visible Then
                tbCaptura.Select()
                tbCaptura.Focus()
            ElseIf cboPrecio.Visible Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F8 Then
            Me.Cursor = Cursors.WaitCursor
            ClicEnBtnF8(tbProcesoDeCaptura, tbCaptura, Me)
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.Add Then
            ' The keypad plus and minus keys act on tbCaptura and then return focus to it.
            Me.Cursor = Cursors.WaitCursor
            ClicEnBtnMas(tbCaptura)
            tbCaptura.Focus()
            Me.Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.Subtract Then
            Me.Cursor = Cursors.WaitCursor
            ClicEnBtnMenos(tbCaptura)
            tbCaptura.Focus()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Shared by the four key boxes: Enter loads the entity for the box that raised the event, and
    ''' any other key must pass the numeric filter.
    ''' </summary>
    Private Sub KeyPressEnTextosLlave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbListaDePrecios.KeyPress, tbCliente.KeyPress, tbVendedor.KeyPress, tbCotizacionRegistrada.KeyPress
        Dim xKey As Short
        Dim xCotizacion, xCliente, xVendedor As Integer

        ' The character code is compared with Keys values; for Enter both are 13, so Keys.Enter
        ' matches a typed carriage return.
        xKey = Asc(UCase(e.KeyChar))

        ' Each key value defaults to 0 and is taken from its box only when the text is numeric, so
        ' blank or non-numeric text counts as 0.
        xCotizacion = 0
        If IsNumeric(tbCotizacionRegistrada.Text) Then xCotizacion = tbCotizacionRegistrada.Text
        xCliente = 0
        If IsNumeric(tbCliente.Text) Then xCliente = tbCliente.Text
        xVendedor = 0
        If IsNumeric(tbVendedor.Text) Then xVendedor = tbVendedor.Text

        If xKey = Keys.Enter Then
            ' The branch is chosen by the sending control's name, read through late binding.
            Select Case sender.name
                Case "tbCotizacionRegistrada"
                    ' A quotation number of 0 covers both an empty box and non-numeric text, and
                    ' both get the warning.
                    If xCotizacion > 0 Then
                        CargaCotizacionACotizacion(xCotizacion)
                    Else
                        MsgBox("Debe especificar un numero de cotizacion.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NUMERO DE COTIZACION")
                    End If

                Case "tbCliente"
                    Me.Cursor = Cursors.WaitCursor
                    ' The customer boxes, the label, the tooltip and the customer fields are all
                    ' handed to EnterEnCliente, which does the lookup.
                    mdlProcesosGlobales.EnterEnCliente(pBaseDeDatos, pServidor, pManejaSistemaDePuntos,
                                                       pFechaDeOperacion, tbCliente, RFCCliente, lblAlarmaR,
                                                       tbClienteNombre, tbListaDePrecios, tbPuntosAcumulados,
                                                       tbPuntosPorVenta, LimiteDeCredito, Disponible, ClienteCargado,
                                                       ttCotizacion, PersonaFoM, usoCFDIxCliente,
                                                       FacturarModoPrueba, Addenda, ClaveRegimenFiscal, RegimenFiscal)
                    Me.Cursor = Cursors.Default

                Case "tbVendedor"
                    Me.Cursor = Cursors.WaitCursor
                    EnterEnVendedor(pBaseDeDatos, pServidor,
                                    tbVendedor, tbVendedorNombre, tbPorcentajeComision, ttCotizacion)
                    Me.Cursor = Cursors.Default

            End Select
            ' Whichever box got Enter, focus returns to the capture box so product entry can go
            ' on.
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            ' SoloNumeros returning 0 marks the key as rejected, and Handled then drops it from
            ' the box.
            xKey = oProcGenerales.SoloNumeros(xKey, False)
            If xKey = 0 Then
                e.Handled = True
            End If
        End If

        ' Return and Escape are always marked handled so the text box takes no further action on
        ' them.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Runs the capture steps: Escape walks back one step, Enter confirms the current step, and any
    ''' other key is checked by that step's filter.
    ''' </summary>
    Private Sub tbCaptura_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCaptura.KeyPress
        Dim xKey As Short
        xKey = Asc(UCase(e.KeyChar))

        If xKey = Keys.Escape Then
            If tbProcesoDeCaptura.Text = 0 Then
                ' With an empty capture box at step 0, Escape does nothing but reset the price
                ' combo and buttons below.
                If tbCaptura.Text.Trim > "" Then
                    ' A numeric column 6 on the last row means that row already got through the
                    ' price step, so only the typed text is cleared; otherwise the unfinished last
                    ' row is dropped along with its captured values.
                    If dgvCaja.Rows.Count > 0 AndAlso IsNumeric(dgvCaja.Item(6, dgvCaja.Rows.Count - 1).Value) Then
                        tbCaptura.Text = ""
                        HabilitaBotonesYGrid(True)
                    Else
                        tbCaptura.Text = ""
                        LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad,
                                                          cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad,
                                                          cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento,
                                                          cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos,
                                                          cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN,
                                                          cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN,
                                                          cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra,
                                                          cValorSignificativo, cListaDePrecios, cValorEnPuntos,
                                                          cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones,
                                                          cPermiteFracciones, cPermiteCambiarCantidad,
                                                          cPermiteCambiarImporte, cPermiteCambiarDescripcion,
                                                          cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido,
                                                          ArrSubPro)
                        If dgvCaja.Rows.Count > 0 Then
                            dgvCaja(1, cNumeroDeRenglon).Value = ""
                            dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                        End If
                        HabilitaBotonesYGrid(True)
                    End If
                End If
            ElseIf tbProcesoDeCaptura.Text = 1 Then
                ' Backing out of description clears its cell (column 3) and puts the product code
                ' back for editing at step 0.
                dgvCaja(3, cNumeroDeRenglon).Value = ""
                tbProcesoDeCaptura.Text = 0
                tbCaptura.Text = cProducto
                oProcGenerales.SeleccionaElTexto(tbCaptura)
            ElseIf tbProcesoDeCaptura.Text = 2 Then
                ' Backing out of quantity clears column 4 and closes the scale port; any error
                ' from closing is ignored.
                dgvCaja(4, cNumeroDeRenglon).Value = ""
                Try
                    If serialPort.IsOpen Then serialPort.Close()
                Catch ex As Exception
                End Try
                ' When the description may be edited, Escape returns to it; otherwise there is no
                ' earlier step to edit, so the whole line is dropped as at step 0.
                If cPermiteCambiarDescripcion Then
                    tbProcesoDeCaptura.Text = 1
                    tbCaptura.Text = cDescripcion
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                Else
                    tbProcesoDeCaptura.Text = 0
                    tbCaptura.Text = ""
                    LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad,
                                                      cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad,
                                                      cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN,
                                                      cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN,
                                                      cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN,
                                                      cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN,
                                                      cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios,
                                                      cValorEnPuntos, cIdCompraE,
                                                      cIdCompraD, cMoneda, cTipoCambio,
                                                      cPermitirFracciones, cPermiteFracciones,
                                                      cPermiteCambiarCantidad, cPermiteCambiarImporte,
                                                      cPermiteCambiarDescripcion, cKitArmado,
                                                      cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                    If dgvCaja.Rows.Count > 0 Then
                        dgvCaja(1, cNumeroDeRenglon).Value = ""
                        dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                    End If
                    HabilitaBotonesYGrid(True)
                End If
            ElseIf tbProcesoDeCaptura.Text = 3 Then
                ' Backing out of price clears columns 6 and 17 and puts the previous quantity back
                ' at step 2 for editing.
                dgvCaja(6, cNumeroDeRenglon).Value = ""
                dgvCaja(17, cNumeroDeRenglon).Value = ""
                AcumulaCantidad(-cCantidad)
                tbProcesoDeCaptura.Text = 2
                tbCaptura.Text = cCantidad
                oProcGenerales.SeleccionaElTexto(tbCaptura)
            End If
            ' After any Escape the price combo is hidden, and Registrar is enabled only when the
            ' row at cNumeroDeRenglon still has a value in column 1.
            cboPrecio.Visible = False
            cboPrecio.Enabled = False
            btnRegistrar.Enabled = True
            btnCancelar.Enabled = True
            If dgvCaja.Rows.Count > 0 Then
                If dgvCaja(1, cNumeroDeRenglon).Value = "" Then
                    btnRegistrar.Enabled = False
                Else
                    btnRegistrar.Enabled = True
                End If
            Else
                btnRegistrar.Enabled = False
            End If

        ElseIf xKey = Keys.Enter Then

            If Len(tbCaptura.Text.Trim) > 0 Then
                ' Steps 0 and 5 both take the text as a product code; Registrar stays off while a
                ' line is in progress.
                If tbProcesoDeCaptura.Text = 0 Or tbProcesoDeCaptura.Text = 5 Then
                    UltimoProducto = tbCaptura.Text.Trim
                    btnRegistrar.Enabled = False
                    ProcesaLaCapturaDelProducto(tbCaptura.Text)
                ElseIf tbProcesoDeCaptura.Text = 1 Then
                    btnRegistrar.Enabled = False
                    ProcesaLaCapturaDeLaDescripcion(tbCaptura.Text)
                ElseIf tbProcesoDeCaptura.Text = 2 Then
                    btnRegistrar.Enabled = False
                    ' With a scale, polling stops and the box becomes editable again before the
                    ' reading is parsed, so the value cannot change while Enter is handled.
                    If pUsarBascula Then
                        timer.Stop()
                        tbCaptura.ReadOnly = False
                        If serialPort.IsOpen Then : serialPort.Close() : End If
                    End If
                    ' The unit suffixes OZ, LB and KG are stripped before the numeric check:
                    ' "1.250KG" is sent on as "1.250"; text that is still not numeric is replaced
                    ' by "1.000" and the step stays at quantity.
                    If IsNumeric(Replace(Replace(Replace(tbCaptura.Text, "OZ", ""), "LB", ""), "KG", "")) Then
                        ProcesaLaCapturaDeLaCantidad(Replace(Replace(Replace(tbCaptura.Text, "OZ", ""), "LB", ""), "KG", ""))
                    Else
                        tbCaptura.Text = "1.000"
                    End If
                ElseIf tbProcesoDeCaptura.Text = 3 Then
                    btnRegistrar.Enabled = False
                    ProcesaLaCapturaDelPrecio()
                    btnRegistrar.Enabled = True
                End If
            Else
                ' Enter on an empty box at step 0 registers the quotation; at any other step it
                ' asks for the missing value.
                If tbProcesoDeCaptura.Text = 0 Then
                    btnRegistrarClick()
                    btnRegistrar.Enabled = True
                ElseIf tbProcesoDeCaptura.Text = 5 Then
                    MsgBox("Debe especificar el codigo del producto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CODIGO DEL PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 1 Then
                    MsgBox("Debe especificar la descripcion del producto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DESCRIPCION DEL PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 2 Then
                    MsgBox("Debe especificar la cantidad de producto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CANTIDAD DE PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 3 Then
                    MsgBox("Debe especificar el precio por unidad del producto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "PRECIO POR UNIDAD DEL PRODUCTO")
                End If
            End If
            ' Printing is enabled exactly when the grid has at least one row.
            If dgvCaja.Rows.Count > 0 Then
                btnImprimir.Enabled = True
            Else
                btnImprimir.Enabled = False
            End If

        ElseIf tbProcesoDeCaptura.Text = 0 Then
            ' At the product step the key passes only if SoloLetrasYNumeros returns it unchanged;
            ' any other result means the key is rejected.
            If xKey <> oProcGenerales.SoloLetrasYNumeros(xKey, False, True, True, False) Then e.Handled = True
        ElseIf tbProcesoDeCaptura.Text = 1 Then
        ElseIf tbProcesoDeCaptura.Text = 2 Then
            ' Fractional quantities allow one decimal point: with "2.5" typed, another "." (code
            ' 46) is rejected. Backspace always passes.
            If cPermiteFracciones Then
                If xKey <> Keys.Back Then
                    If xKey = 46 Then
                        If tbCaptura.Text.Trim.Count(Function(c As Char) c = "."c) > 0 Then
                            e.Handled = True
                        Else
                            If xKey <> oProcGenerales.SoloNumeros(xKey, True) Then
                                e.Handled = True
                            End If
                        End If
                    Else
                        If xKey <> oProcGenerales.SoloNumeros(xKey, True) Then
                            e.Handled = True
                        End If
                    End If
                End If
            Else
                ' Quantities without fractions are filtered by SoloNumeros with False, the flag
                ' that the fractional branch passes as True.
                If xKey <> oProcGenerales.SoloNumeros(xKey, False) Then
                    e.Handled = True
                End If
            End If
        ElseIf tbProcesoDeCaptura.Text = 3 Then
            ' Unit price keys go through SoloNumeros with True, the same call used for fractional
            ' quantities; the description step above has no filter.
            If xKey <> oProcGenerales.SoloNumeros(xKey, True) Then
                e.Handled = True
            End If
        End If

        ' As in the key boxes, Return and Escape are always consumed here after their handling
        ' above.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True
    End Sub


#End Region

End Class
