Imports System.Data.OleDb
Imports clsAVI7N
Imports System.Drawing.Printing
Imports clsBuscar
Imports clsBuscarCotizacion
Imports clsBuscarP
Imports clsProcGenerales


Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handles every key typed in the price combo. All quote-line work is done inside
    ''' KeyPressEnCboPrecio, and this handler only brings the screen up to date afterwards: the
    ''' quote id, the grid's column widths, focus on Escape, the Register button, and suppressing
    ''' Enter and Escape.
    ''' </summary>
    Private Sub cboPrecio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrecio.KeyPress
        Dim ValorASCII As Int16
        ' The code is read before the shared routine runs so the Escape test below sees the key as
        ' pressed; UCase leaves control characters alone, so Escape stays 27.
        ValorASCII = Asc(UCase(e.KeyChar))

        Me.Cursor = Cursors.WaitCursor
        Dim EsRepetido As Integer = 0
        ' TBTemp is a new, empty TextBox created only to be passed to KeyPressEnCboPrecio; nothing
        ' in this handler reads it afterwards.
        Dim TBTemp As New TextBox
        TBTemp.Text = ""    ' Limpia el objeto TBTemp'

        ' Keeps the day of pFechaDeOperacion but stamps it with the current clock time, e.g. a
        ' stored time of 08:00:00 and a key pressed at 14:32:10 gives the same day at 14:32:10; it
        ' round-trips through a "yyyy-MM-dd HH:mm:ss" string and CDate.
        pFechaDeOperacion = CDate(Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")) 'Se actualiza la fechahora del sistema

        ' The grid, the capture and total text boxes and the per-line fields are all handed to the
        ' shared routine so it can write the new line and the totals itself; "C" is its first
        ' argument after the key event, and pFechaDeOperacion is passed in two positions.
        Call KeyPressEnCboPrecio(e, "C", pBaseDeDatos, pServidor, pMonedaCotizacion, pTdCSel, pEtiquetaXP, pImpresoraT2, pAlmacenNombre, pFechaDeOperacion, pIdCotizacionE, pFechaDeOperacion, pAlmacen, pCotizador, EsRepetido, pNombreDeUsuario, cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPorcentajeDeDescuento, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, chbProcesarManual, dgvCaja, cNumeroDeRenglon, cNumeroDeRegistro, ElementoCombo, ArrPrecios, tbCotizacionRegistrada, TBTemp, tbCliente, tbVendedor, tbPorcentajeComision, tbProcesoDeCaptura, tbCaptura, cboPrecio, tbDescuento, tbImpuestos, tbTotal, tbSubTotal, tbPuntosPorVenta, tbTotalEnPuntos, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbSubTotalMN, tbPuntosPorVentaMN, tbTotalEnPuntosMN)

        ' Copied after the call so that a quote id set by KeyPressEnCboPrecio shows on screen.
        tbIdCotizacion.Text = pIdCotizacionE
        dgvCaja.AutoResizeColumns()

        If ValorASCII = 27 Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If

        ' Register follows the grid: with no rows the button is disabled, so an empty quote cannot
        ' be registered from here.
        If dgvCaja.Rows.Count > 0 Then
            btnRegistrar.Enabled = True
        Else
            btnRegistrar.Enabled = False
        End If

        ' Marking Enter and Escape as handled keeps the combo from processing those keys any
        ' further once the quote line has been dealt with.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes the scale port whenever the capture box is left; the IsOpen test skips the close when
    ''' the port is already shut.
    ''' </summary>
    Private Sub tbCaptura_Leave(sender As Object, e As System.EventArgs) Handles tbCaptura.Leave
        If serialPort.IsOpen Then
            serialPort.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the saved preferences with GetSetting under "AVI7"/"COT" and applies them to the check
    ''' boxes and the currency selector, checks that the scale's port exists, and leaves focus on
    ''' the New Quote button.
    ''' </summary>
    Private Sub ucCotizador_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim MonedaNacional As Boolean = True
        Dim Moneda As Object = Nothing

        Try
            pSeleccionarP = CBool(GetSetting("AVI7", "COT", "SP", CStr(False)))
            pEtiquetaXP = CBool(GetSetting("AVI7", "COT", "EPP", CStr(False)))
            ' The default CStr(1) is "1", which CBool turns into True, so national currency
            ' applies when nothing has been saved; stored "True"/"False" strings convert as well.
            MonedaNacional = CBool(GetSetting("AVI7", "COT", "MonNac", CStr(1)))
            Moneda = GetSetting("AVI7", "COT", "Moneda", "")
            'Teclado en Pantalla
            pTecladoEnPantalla = CBool(GetSetting("AVI7", "COT", "TEP", CStr(False)))
            Me.chbTecladoEnPantalla.Checked = pTecladoEnPantalla
        Catch ex As Exception
        End Try

        Me.chbSeleccionarPrecio.Checked = pSeleccionarP
        Me.chbEtiquetaPorProducto.Checked = pEtiquetaXP

        ' Foreign currency shows the combo with the saved value selected; national currency shows
        ' the fixed box and clears the combo with SelectedIndex -1.
        If MonedaNacional = False Then
            Me.tbMonedaNacional.Visible = False
            Me.cmbMoneda.Visible = True
            Me.cmbMoneda.SelectedValue = Moneda
        Else
            Me.tbMonedaNacional.Visible = True
            Me.cmbMoneda.Visible = False
            Me.cmbMoneda.SelectedIndex = -1
        End If

        If pUsarBascula Then
            ' The configured port name is trimmed and compared exactly with the names Windows
            ' reports, so it has to match their spelling. A missing port gives a message, closes
            ' the port if it is open, and paints the capture box OrangeRed; Refresh repaints it at
            ' once.
            If Not IO.Ports.SerialPort.GetPortNames.Contains(pPuerto.ToString.Trim) Then
                MessageBox.Show("El puerto " & pPuerto.ToString.Trim & " no está disponible.")
                If Me.serialPort.IsOpen Then
                    Me.serialPort.Close()
                End If
                Me.tbCaptura.BackColor = Color.OrangeRed
                Me.tbCaptura.Refresh()
            End If
        End If

        btnNuevaCotizacion.Select()
        btnNuevaCotizacion.Focus()
    End Sub

    ''' <summary>
    ''' Shared LostFocus handler: restores the white background of whichever box lost focus, then
    ''' looks up the customer or salesperson when their box holds a positive number.
    ''' </summary>
    Private Sub CamposNumericos_LostFocus(sender As Object, e As System.EventArgs) Handles _
                                                        tbListaDePrecios.LostFocus, _
                                                      tbCliente.LostFocus, tbVendedor.LostFocus, _
                                                      tbCotizacionRegistrada.LostFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)

        ' sender is late-bound and matched by control name, so renaming tbCliente or tbVendedor in
        ' the designer would silently skip its branch.
        Select Case sender.name
            Case Is = "tbCliente"
                If IsNumeric(tbCliente.Text.Trim) Then
                    ' The text is compared with 0 through implicit conversion, which the IsNumeric
                    ' test above keeps from failing; "007" counts as 7, while 0 and negative
                    ' numbers skip the lookup.
                    If tbCliente.Text > 0 Then
                        Dim Nombre As String = "", Calle As String = ""

                        ' The query runs only while ClienteCargado is unset, so leaving the box
                        ' again with a customer already loaded does not repeat it.
                        If Not ClienteCargado Then
                            ' On success the lookup fills the name, price list and points boxes
                            ' and the customer fields, and the name box's tooltip shows the street
                            ' with the value 8000. On failure the tooltip is blanked with 5000 and
                            ' LimpiarInformacionDelCliente gets the number and name boxes.
                            If BuscarInformacionDelCliente(pBaseDeDatos, pServidor, tbCliente.Text, pFechaDeOperacion, RFCCliente, pManejaSistemaDePuntos, LimiteDeCredito, _
                                                       Disponible, lblAlarmaR.Text, PersonaFoM, usoCFDIxCliente, FacturarModoPrueba, _
                                                       Addenda, ClaveRegimenFiscal, RegimenFiscal, _
                                                       tbClienteNombre.Text, tbListaDePrecios.Text, Nombre, Calle, tbPuntosAcumulados.Text, tbPuntosPorVenta.Text) Then

                                AsignaToolTipAControl(tbClienteNombre, Calle, ttCotizacion, 8000)
                            Else
                                AsignaToolTipAControl(tbClienteNombre, "", ttCotizacion, 5000)
                                LimpiarInformacionDelCliente(tbCliente.Text, tbClienteNombre.Text)
                            End If
                        End If
                    End If
                End If
            Case Is = "tbVendedor"
                If IsNumeric(tbVendedor.Text.Trim) Then
                    ' Unlike the customer branch there is no loaded flag here, so every exit from
                    ' the box with a positive number repeats the salesperson query; the tooltip
                    ' shows the name that was found.
                    If tbVendedor.Text > 0 Then
                        If BuscarInformacionDelVendedor(pBaseDeDatos, pServidor, tbVendedor.Text, tbVendedorNombre.Text, "") Then
                            AsignaToolTipAControl(tbVendedorNombre, tbVendedorNombre.Text, ttCotizacion, 8000)
                        Else
                            AsignaToolTipAControl(tbVendedorNombre, "", ttCotizacion, 5000)
                            LimpiarInformacionDelVendedor(tbVendedor.Text, tbPorcentajeComision.Text, tbVendedorNombre.Text)
                        End If
                    End If
                End If
        End Select


        Me.BeginInvoke(New cbCaja(Sub()
                                  End Sub))
    End Sub

    ''' <summary>
    ''' The background is restored at once, but hiding the keyboard is queued with BeginInvoke so
    ''' the test runs after focus has moved; a click on the on-screen keyboard gives it focus,
    ''' ContainsFocus is then true, and the keyboard stays visible.
    ''' </summary>
    Private Sub tbCaptura_LostFocus(sender As Object, e As System.EventArgs) Handles tbCaptura.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)

        'Teclado en pantalla
        Me.BeginInvoke(New cbCaja(Sub()
                                      If Not UcTecladoAlfanumerico1.ContainsFocus Then
                                          UcTecladoAlfanumerico1.Visible = False
                                          UcTecladoAlfanumerico1.Enabled = False
                                      End If
                                  End Sub))
    End Sub

    ''' <summary>
    ''' Same deferred keyboard-hiding logic as tbCaptura_LostFocus, for the tbODC box.
    ''' </summary>
    Private Sub tbODC_LostFocus(sender As Object, e As System.EventArgs) Handles tbODC.LostFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)

        'Teclado en pantalla
        Me.BeginInvoke(New cbCaja(Sub()
                                      If Not UcTecladoAlfanumerico1.ContainsFocus Then
                                          UcTecladoAlfanumerico1.Visible = False
                                          UcTecladoAlfanumerico1.Enabled = False
                                      End If
                                  End Sub))
    End Sub

    ''' <summary>
    ''' Same deferred check for the on-screen Enter key shown with the price combo; it is hidden
    ''' only if it did not take the focus.
    ''' </summary>
    Private Sub cboPrecio_LostFocus(sender As Object, e As System.EventArgs) Handles cboPrecio.LostFocus
        'Teclado en pantalla
        Me.BeginInvoke(New cbCaja(Sub()
                                      If Not UcTeclaEnter1.ContainsFocus Then
                                          UcTeclaEnter1.Visible = False
                                          UcTeclaEnter1.Enabled = False
                                      End If
                                  End Sub))
    End Sub

    Private Sub dgvCaja_RowsAdded(sender As System.Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvCaja.RowsAdded
        ' The "###,###,###,##0" format shows 1234 as "1,234" and an empty grid as "0".
        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")
        ' Once the grid has any row the currency panel is locked, so the currency can only be
        ' chosen before the first product is added.
        pnlMoneda.Enabled = IIf(Math.Abs(dgvCaja.Rows.Count) = 0, True, False)
        btnDescuento.Enabled = True
        ' Foreign-currency totals are shown only when the quote currency differs from the national
        ' one.
        If pMonedaCotizacion = pMonedaNacional Then
            Call MostrarTotalesME(False)
        Else
            Call MostrarTotalesME(True)
        End If
    End Sub

    Private Sub dgvCaja_RowsRemoved(sender As System.Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvCaja.RowsRemoved
        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")
        ' The currency panel and the Discount button change only when the last row is removed; the
        ' IIf then always gives True.
        If dgvCaja.Rows.Count = 0 Then
            pnlMoneda.Enabled = IIf(Math.Abs(dgvCaja.Rows.Count) = 0, True, False)
            btnDescuento.Enabled = False
        End If

    End Sub

    Private Sub cboPrecio_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboPrecio.SelectedIndexChanged
        ' ElementoCombo keeps the chosen price index for KeyPressEnCboPrecio; it is -1 when
        ' nothing is selected.
        ElementoCombo = cboPrecio.SelectedIndex
    End Sub

    Private Sub tbProcesoDeCaptura_TextChanged(sender As Object, e As System.EventArgs) Handles tbProcesoDeCaptura.TextChanged
        Me.Cursor = Cursors.WaitCursor

        ' TextChangedEntbProcesoDeCaptura updates the capture label and grid for the new stage.
        ' With the on-screen keyboard on, stages 0 and 1 then show the alphanumeric keyboard and
        ' stages 2 and 3 the numeric one. Any other value leaves the keyboards as they are.
        TextChangedEntbProcesoDeCaptura(tbProcesoDeCaptura, lblCaptura, dgvCaja)

        If pTecladoEnPantalla Then

            Select Case tbProcesoDeCaptura.Text
                Case 0
                    UcTecladoAlfanumerico1.CampoDestino = Me.tbCaptura
                    ' Bottom-left corner of tbCaptura, taken to screen coordinates and back into
                    ' this control's client area, so the keyboard lands just under the box even
                    ' when the box sits inside nested panels. For example, a box at (100, 40) with
                    ' height 20 puts the keyboard at (100, 60).
                    Dim UbicacionTodoEnPantalla As Point = tbCaptura.PointToScreen(New Point(0, tbCaptura.Height))
                    Dim UbicacionCliente As Point = Me.PointToClient(UbicacionTodoEnPantalla)

                    UcTecladoAlfanumerico1.Location = UbicacionCliente
                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True
                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False
                Case 1
                    UcTecladoAlfanumerico1.CampoDestino = Me.tbCaptura
                    Dim UbicacionTodoEnPantalla As Point = tbCaptura.PointToScreen(New Point(0, tbCaptura.Height))
                    Dim UbicacionCliente As Point = Me.PointToClient(UbicacionTodoEnPantalla)

                    UcTecladoAlfanumerico1.Location = UbicacionCliente
                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True
                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False
                Case 2
                    Me.UcTecladoNumerico1.CampoDestino = tbCaptura
                    Dim UbicacionTodoEnPantalla As Point = Me.tbCaptura.PointToScreen(New Point(0, tbCaptura.Height))
                    Dim UbicacionCliente As Point = Me.PointToClient(UbicacionTodoEnPantalla)
                    Me.UcTecladoNumerico1.Location = UbicacionCliente
                    UcTecladoAlfanumerico1.Visible = False
                    UcTecladoAlfanumerico1.Enabled = False
                    UcTecladoNumerico1.Visible = True
                    UcTecladoNumerico1.Enabled = True
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False
                Case 3
                    Me.UcTecladoNumerico1.CampoDestino = tbCaptura
                    Dim UbicacionTodoEnPantalla As Point = Me.tbCaptura.PointToScreen(New Point(0, tbCaptura.Height))
                    Dim UbicacionCliente As Point = Me.PointToClient(UbicacionTodoEnPantalla)
                    Me.UcTecladoNumerico1.Location = UbicacionCliente
                    UcTecladoAlfanumerico1.Visible = False
                    UcTecladoAlfanumerico1.Enabled = False
                    UcTecladoNumerico1.Visible = True
                    UcTecladoNumerico1.Enabled = True
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False
            End Select
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One handler serves both totals, so a change in either the money total or the points total
    ''' runs the same update of the Cancel button.
    ''' </summary>
    Private Sub tbTotal_TextChanged(sender As Object, e As System.EventArgs) Handles tbTotal.TextChanged, tbTotalEnPuntos.TextChanged
        Me.Cursor = Cursors.WaitCursor
        TextChangedEntbTotal(tbTotal, tbTotalEnPuntos, btnCancelar)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbClienteNombre_TextChanged(sender As Object, e As System.EventArgs) Handles tbClienteNombre.TextChanged
        Me.Cursor = Cursors.WaitCursor
        TextChangedEntbClienteNombre(tbClienteNombre, lblAlarmaR)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbVendedor_TextChanged(sender As Object, e As System.EventArgs) Handles tbVendedor.TextChanged
        Me.Cursor = Cursors.WaitCursor
        TextChangedEntbVendedor(tbVendedor, tbVendedorNombre, tbPorcentajeComision)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbCliente_TextChanged(sender As Object, e As System.EventArgs) Handles tbCliente.TextChanged
        Me.Cursor = Cursors.WaitCursor
        ' Text that is not numeric counts as customer 0, which sets EnviarMensajeRF to 0; any
        ' other number sets it to 1. A fractional entry such as "12.7" is rounded to 13 when
        ' assigned to the Integer.
        Dim CteTemp As Integer = 0
        If IsNumeric(tbCliente.Text) Then
            CteTemp = tbCliente.Text
        End If

        If CteTemp = 0 Then
            EnviarMensajeRF = 0
        Else
            EnviarMensajeRF = 1
        End If

        ' ClienteCargado is passed along with the number and name boxes; it is the same flag that
        ' gates the customer query in CamposNumericos_LostFocus.
        TextChangedEntbCliente(tbCliente, tbClienteNombre, ClienteCargado)

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tbPuntosAcumulados_TextChanged(sender As Object, e As System.EventArgs) Handles tbPuntosAcumulados.TextChanged, tbPuntosPorVenta.TextChanged
        Me.Cursor = Cursors.WaitCursor
        ' Points earned and points accumulated share this handler, so the points total is
        ' recalculated when either changes.
        TextChangedEntbPuntosAcumulados(tbPuntosAcumulados, tbPuntosPorVenta, tbTotalEnPuntos)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub timer_Tick(sender As Object, e As System.EventArgs) Handles timer.Tick
        ' The port must be open on each tick, because SerialPort.Write throws
        ' InvalidOperationException on a closed port; DoEvents then lets pending window messages
        ' run.
        serialPort.Write("0P")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Saves the customer again on the quote, but only for a positive numeric customer number. The
    ''' first result row's Resultado equal to "NOK" shows a critical message and leaves at once.
    ''' </summary>
    Private Sub ActualizarInformacionDelCliente(Optional VentaACredito As Boolean = False, Optional ImporteDeAnticipo As Decimal = 0, Optional NumeroDePagos As Integer = 0)
        Dim Registros As Integer = 0
        Dim RsCte As OleDbDataReader = Nothing

        If IsNumeric(tbCliente.Text) Then
            If tbCliente.Text > 0 Then
                RsCte = oMantCotizaciones.RegrabarClienteDeCotizacion(pBaseDeDatos, pServidor, Registros, tbCliente.Text)

                If RsCte.HasRows Then
                    RsCte.Read()
                    If RsCte("Resultado") = "NOK" Then
                        MsgBox("Ha ocurrido un error al actualizar la informacion del cliente en la venta. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR CLIENTE")
                        RsCte.Close()
                        Exit Sub
                    End If
                End If

                RsCte.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds Cantidad to the item count kept in the text box itself and rewrites it with three
    ''' decimals: "1,234.500" plus 2.25 gives "1,236.750". A negative Cantidad subtracts, and
    ''' non-numeric text starts again from 0.
    ''' </summary>
    Private Sub AcumulaCantidad(ByVal Cantidad As Decimal)
        Dim TotalArticulos As Decimal = 0

        If IsNumeric(tbArticulos.Text) Then
            TotalArticulos = tbArticulos.Text
        End If

        TotalArticulos += Cantidad
        tbArticulos.Text = Format(TotalArticulos, "###,###,###,##0.000")
    End Sub

    ''' <summary>
    ''' Deletes detail line IdDetalle of the current quote pIdCotizacionE in the database; the grid
    ''' is not changed here, and only a "NOK" in the first result row is reported.
    ''' </summary>
    Private Sub BorrarRegistroDeCotizaciones(ByVal IdDetalle As Integer)
        Dim RsDet As OleDbDataReader = Nothing         'Lector para borrar los datos del detalle de esta cotizacion

        RsDet = oMantCotizaciones.BorrarCotizacionDetalle(pBaseDeDatos, pServidor, pIdCotizacionE, IdDetalle)
        If RsDet.HasRows Then
            RsDet.Read()
            If RsDet.Item("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el registro original del producto en la base de datos. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO DETALLE DE BASE DE DATOS")
            End If
        End If
        RsDet.Close()
    End Sub

End Class
