Partial Public Class ucCaja
    Inherits UserControl

    ''' <summary>
    ''' Opens the quote search dialog modally, handing it the database and server, and loads a quote
    ''' into the current sale only when the dialog leaves a positive numeric record. Any exception
    ''' while reading the result or loading the quote clears the customer code and name. The quote
    ''' number and date are cleared too, and the error is shown to the user.
    ''' </summary>
    Private Sub btnCotizacion_Click(sender As Object, e As EventArgs) Handles btnCotizacion.Click
        Me.Cursor = Cursors.WaitCursor
        Dim Forma As New frmBuscarCotizacion

        Try
        With Forma
            ' ShowDialog raises InvalidOperationException on a form that is already visible, so
            ' the form is kept hidden until the modal call shows it.
            .Visible = False
            .UcBuscarCotizacion1.BaseDeDatos = pBaseDeDatos
            .UcBuscarCotizacion1.Servidor = pServidor
            ' Both connection values are assigned before InicializarControl runs, so the search
            ' control is initialized with them in place.
            .UcBuscarCotizacion1.InicializarControl()
            .ShowDialog(Me)
            Try
                ' The IsNumeric check comes first so the numeric comparison below never sees a
                ' non-numeric record. An empty, non-numeric, zero or negative record leaves the
                ' sale as it was. For example, a record of 15 puts 15 in tbCotizacionRegistrada
                ' and loads that quote.
                If IsNumeric(.UcBuscarCotizacion1.Registro) = True Then
                    If .UcBuscarCotizacion1.Registro > 0 Then
                        tbCotizacionRegistrada.Text = .UcBuscarCotizacion1.Registro
                        tbCotizacionFecha.Text = .UcBuscarCotizacion1.Fecha
                        ' CargaCotizacionAVenta runs only after the quote number and date are
                        ' written to their text boxes.
                        CargaCotizacionAVenta()
                    End If
                End If
            Catch ex As Exception
                ' The customer fields and the quote number and date are cleared, and the error is
                ' shown.
                tbCliente.Text = ""
                tbClienteNombre.Text = ""
                tbCotizacionRegistrada.Text = ""
                tbCotizacionFecha.Text = ""
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "COTIZACION")
            End Try
        End With
        Finally
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly once it is no longer needed, also when an exception occurs.
        Forma.Dispose()
        End Try
        ' Focus goes back to the capture box when it is shown, otherwise to the price combo. If
        ' neither is visible, focus stays where it is. The other button handlers below repeat this
        ' pattern.
        If tbCaptura.Visible = True Then
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Focus()
            End If

        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCliente_Click(sender As Object, e As EventArgs) Handles btnCliente.Click

        Me.Cursor = Cursors.WaitCursor

        ' The database and server, operation date, user, points flag and this control are passed
        ' to ClicEnBtnCliente. So are every customer-related field and control it works with:
        ' credit limit, available amount, code, name, RFC, alarm label, price list, points boxes,
        ' tooltip, person type, CFDI use and tax regime.
        Call ClicEnBtnCliente(pBaseDeDatos, pServidor, pFechaDeOperacion, pNombreDeUsuario, pManejaSistemaDePuntos, Me, LimiteDeCredito, Disponible, tbCliente, tbClienteNombre, RFCCliente, lblAlarmaR, tbListaDePrecios, tbPuntosAcumulados, tbPuntosPorVenta, ttCaja, PersonaFoM, usoCFDIxCliente, ClaveRegimenFiscal, RegimenFiscal)

        If tbCaptura.Visible = True Then
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Focus()
            End If

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens the sale discount dialog, seeded with both currencies, the selected exchange rate and
    ''' the current totals. The sale is reprocessed only when the dialog is accepted with a
    ''' percentage above zero. If the dialog is closed or returns a zero percentage, the discount
    ''' box and the totals are left untouched.
    ''' </summary>
    Private Sub btnDescuento_Click(sender As Object, e As EventArgs) Handles btnDescuento.Click
        Dim PorcentajeDescuento As Decimal = 0.0
        Dim ImporteDescuento As Decimal = 0.0
        Dim ImporteDescuentoMN As Decimal = 0.0
        Dim ImporteVentaFinal As Decimal = 0.0
        Dim ImporteVentaFinalMN As Decimal = 0.0

        Dim Forma As New frmPorcentajeDescuento

        Forma.MonedaNacional = pMonedaNacional
        Forma.Moneda = pMonedaVenta
        Forma.TipoDeCambio = pTdCSel

        ' The total text boxes are handed to the decimal properties as text, so they are converted
        ' with the current culture.
        Forma.ImporteVenta = tbTotal.Text
        Forma.ImporteVentaMN = tbTotalMN.Text
        ' The final amounts start at zero, so the dialog does not begin from a previous result.
        Forma.ImporteVentaFinal = 0.0
        Forma.ImporteVentaFinalMN = 0.0

        Forma.StartPosition = FormStartPosition.CenterParent
        Forma.ShowDialog(Me)
        ' The dialog's results are read only when its tbSalir text equals "A"; any other value
        ' keeps all five locals at zero.
        If Forma.tbSalir.Text = "A" Then
            ' Formatting and then parsing back rounds each value: n4 rounds the percentage to four
            ' decimals and n6 rounds the amounts to six. For example, 12.345678 becomes "12.3457"
            ' and then 12.3457. The n format adds group separators, which CDec accepts under the
            ' same culture.
            PorcentajeDescuento = CDec(Forma.Descuento.ToString("n4"))
            ImporteDescuento = CDec(Forma.ImporteDescuento.ToString("n6"))
            ImporteDescuentoMN = CDec(Forma.ImporteDescuentoMN.ToString("n6"))
            ImporteVentaFinal = CDec(Forma.ImporteVentaFinal.ToString("n6"))
            ImporteVentaFinalMN = CDec(Forma.ImporteVentaFinalMN.ToString("n6"))
        End If
        ' The dialog is read completely before it is disposed, because none of its properties are
        ' used afterwards.
        Forma.Hide()
        Forma.Dispose()
        Forma = Nothing

        ' Zero means the dialog was not accepted or gave no discount, so the handler leaves
        ' without reprocessing.
        If PorcentajeDescuento > 0.0 Then
            ' The pattern keeps at least two and at most four decimals: 5 shows as "5.00", 7.125
            ' as "7.125" and 12.3457 as "12.3457".
            tbPorcentajeDescuento.Text = Format(PorcentajeDescuento, "###,###,###,##0.00##")
            ' The percentage and the discount and final amounts in both the sale currency and the
            ' national currency go to ReprocesarPorDescuentoPorVenta together.
            Call ReprocesarPorDescuentoPorVenta(PorcentajeDescuento, ImporteDescuento, ImporteDescuentoMN, ImporteVentaFinal, ImporteVentaFinalMN)
        Else
            Exit Sub
        End If

    End Sub

    Private Sub btnReprocesar_Click(sender As Object, e As EventArgs) Handles btnReprocesar.Click

        Call btnReprocesarClick()

    End Sub

    Private Sub btnVendedor_Click(sender As Object, e As EventArgs) Handles btnVendedor.Click
        Me.Cursor = Cursors.WaitCursor

        ' The salesperson code, name and commission boxes are passed to ClicEnBtnVendedor together
        ' with the connection values, the user and the tooltip.
        Call ClicEnBtnVendedor(pBaseDeDatos, pServidor, pNombreDeUsuario, Me, tbVendedor, tbVendedorNombre, tbPorcentajeComision, ttCaja)

        If tbCaptura.Visible = True Then
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Focus()
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnF1_Click(sender As Object, e As EventArgs) Handles btnF1.Click

        Me.Cursor = Cursors.WaitCursor
        ' Select is called before Focus in the F-key handlers so the target control also becomes
        ' the active control of its container.
        Call ClicEnBtnF1()

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnF2_Click(sender As Object, e As EventArgs) Handles btnF2.Click


        Me.Cursor = Cursors.WaitCursor
        Call BuscarProducto()
        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnF3_Click(sender As Object, e As EventArgs) Handles btnF3.Click

        ' Unlike the other function keys, F3 changes neither the cursor nor the focus here.
        ClicEnBtnF3()

    End Sub

    Private Sub btnF4_Click(sender As Object, e As EventArgs) Handles btnF4.Click

        Me.Cursor = Cursors.WaitCursor
        ' Stock lookup is scoped to the current warehouse, pAlmacen.
        Call ClicEnBtnF4(pBaseDeDatos, pServidor, pAlmacen, pNombreDeUsuario)


        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click

        Me.Cursor = Cursors.WaitCursor

        ' The price lookup receives the warehouse, the connection values, the user and password,
        ' pWSLocal, and this control.
        Call ConsultarPrecio(pAlmacen, pBaseDeDatos, pServidor, pUsuario, pPassword, pWSLocal, Me)

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnF6_Click(sender As Object, e As EventArgs) Handles btnF6.Click


    End Sub

    Private Sub btnF7_Click(sender As Object, e As EventArgs) Handles btnF7.Click

        Me.Cursor = Cursors.WaitCursor

        ' A reprint requires the stored warehouse, register and sale identifiers to all be
        ' numeric. All three checks are evaluated because And does not short-circuit. Only the
        ' sale identifier and the application folder go to GenerarTicket.
        If IsNumeric(uv_Almacen) = True And
            IsNumeric(uv_Caja) = True And
            IsNumeric(uv_IdVentaE) = True Then

            Call GenerarTicket(Application.StartupPath, uv_IdVentaE)
        Else
            MsgBox("No hay una venta previa que reimprimir", MsgBoxStyle.Exclamation, "NO HAY VENTA PREVIA")
        End If

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        Me.Cursor = Cursors.WaitCursor

        ' The capture step box and the capture box are both handed over, so ClicEnBtnF8 can work
        ' with the current capture state.
        Call ClicEnBtnF8(tbProcesoDeCaptura, tbCaptura, Me)

        ' Here the cursor is restored before focus is moved. The other handlers restore it at the
        ' end.
        Me.Cursor = Cursors.Default

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If
    End Sub

    Private Sub btnF9_Click(sender As Object, e As EventArgs) Handles btnF9.Click

        Me.Cursor = Cursors.WaitCursor
        ' RaiseEvent runs every TamañoMediano handler synchronously, so the host reacts to the
        ' size change before ClicEnBtnF9 starts.
        RaiseEvent TamañoMediano()
        Call ClicEnBtnF9(pServidor, pBaseDeDatos, pFechaDeOperacion, pAlmacen, pCaja, pMonedaNacional, pUsuario)

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        Else
            If cboPrecio.Visible = True Then
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnF10_Click(sender As Object, e As EventArgs) Handles btnF10.Click

        Me.Cursor = Cursors.WaitCursor
        RaiseEvent TamañoMediano()
        ' Same sequence as F9. Afterwards focus always goes to the capture box; Focus simply
        ' returns False when the box cannot take it.
        Call ClicEnBtnF10(pServidor, pBaseDeDatos, pFechaDeOperacion, pAlmacen, pCaja, pMonedaNacional, pUsuario)

        tbCaptura.Select()
        tbCaptura.Focus()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnMas_Click(sender As Object, e As EventArgs) Handles btnMas.Click

        Me.Cursor = Cursors.WaitCursor
        ' Only the capture box is passed, so the increment works on whatever that box holds.
        Call ClicEnBtnMas(tbCaptura)
        tbCaptura.Select()
        tbCaptura.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnMenos_Click(sender As Object, e As EventArgs) Handles btnMenos.Click

        Me.Cursor = Cursors.WaitCursor
        ' Mirrors the plus button, decrementing through the capture box.
        Call ClicEnBtnMenos(tbCaptura)
        tbCaptura.Select()
        tbCaptura.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Cancels the sale in progress along one of two paths chosen by the alarm label's colour. A
    ''' white label asks for confirmation, defaulting to No. Any other colour cancels without
    ''' asking, provided tbOperacion holds text. Both paths reset the capture step, the controls and
    ''' every per-product field.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Dim Respuesta As MsgBoxResult
        Dim IdVentaE As Integer

        ' Color equality also compares the known-color name, so only a BackColor set to
        ' Color.White itself takes the confirmation path.
        If lblAlarmaR.BackColor = Color.White Then
            Respuesta = MsgBox("Desea cancelar el proceso de venta. Toda la información se perderá.",
                       MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "CANCELAR VENTA")
            If Respuesta = MsgBoxResult.Yes Then

                IdVentaE = 0
                ' Empty or non-numeric text leaves IdVentaE at 0, so no database cancellation
                ' happens for a sale that was never saved.
                If IsNumeric(tbIdVentaE.Text) Then
                    IdVentaE = CInt(tbIdVentaE.Text)
                End If

                If IdVentaE > 0 Then
                    oMantOpCaja.CancelarDescancelarVenta(pBaseDeDatos, pServidor, pIdVentaE, pNombreDeUsuario)
                End If
                ' Step 0 puts the capture box back at its first stage.
                ' ControlesEnInicioDeOperacion runs before the product fields are cleared.
                tbProcesoDeCaptura.Text = 0
                Call ControlesEnInicioDeOperacion()
                Call LimpiarCamposDeCapturaPorProducto(cIdDetalle,
            cProducto,
        cClaveProdServ,
            cDescripcion,
            cCantidad,
            cUnidad,
            cClaveUnidad,
            cNumeroDeSerie,
            cPrecioPorUnidad,
            cPrecioPorUnidadMN,
            cPorcentajeDescuento,
            cDescuento,
            cDescuentoMN,
        cPrecioFinal,
            cPrecioFinalMN,
            cImpRetenidos,
            cImpRetenidosMN,
            cImpTrasladados,
            cImpTrasladadosMN,
            cPrecioGlobal,
            cPrecioGlobalMN,
            cImpRetGlobal,
            cImpRetGlobalMN,
            cImpTraGlobal,
            cImpTraGlobalMN,
            cDetImpRet,
            cDetImpTra,
        cValorSignificativo,
            cListaDePrecios,
            cValorEnPuntos,
            cIdCompraE,
            cIdCompraD,
            cMoneda,
            cTipoCambio,
            cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

                ' Registering stays disabled after the reset, and focus returns to the capture box
                ' for the next sale.
                btnRegistrar.Enabled = False
                tbCaptura.Select()
                tbCaptura.Focus()
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            ' Any non-empty text compares greater than the empty string, so this path runs
            ' whenever tbOperacion has content. An empty box makes the click do nothing.
            If tbOperacion.Text > "" Then
                oMantOpCaja.CancelarDescancelarVenta(pBaseDeDatos, pServidor, pIdVentaE, pNombreDeUsuario)
                tbProcesoDeCaptura.Text = 0
                Call ControlesEnInicioDeOperacion()
                Call LimpiarCamposDeCapturaPorProducto(cIdDetalle,
            cProducto,
            cClaveProdServ,
            cDescripcion,
            cCantidad,
            cUnidad,
            cClaveUnidad,
            cNumeroDeSerie,
            cPrecioPorUnidad,
            cPrecioPorUnidadMN,
            cPorcentajeDescuento,
            cDescuento,
            cDescuentoMN,
            cPrecioFinal,
            cPrecioFinalMN,
            cImpRetenidos,
            cImpRetenidosMN,
            cImpTrasladados,
            cImpTrasladadosMN,
            cPrecioGlobal,
            cPrecioGlobalMN,
            cImpRetGlobal,
            cImpRetGlobalMN,
            cImpTraGlobal,
            cImpTraGlobalMN,
            cDetImpRet,
            cDetImpTra,
            cValorSignificativo,
            cListaDePrecios,
            cValorEnPuntos,
            cIdCompraE,
            cIdCompraD,
            cMoneda,
            cTipoCambio,
            cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

                btnRegistrar.Enabled = False
                tbCaptura.Select()
                tbCaptura.Focus()
                Exit Sub
            End If
        End If


    End Sub

    Private Sub lblAlarmaR_Click(sender As Object, e As EventArgs) Handles lblAlarmaR.Click

        Me.Cursor = Cursors.WaitCursor
        ' The alarm label itself is passed, so ClicEnlblAlarma can read or change its state.
        Call ClicEnlblAlarma(lblAlarmaR)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub tbClienteNombre_Click(sender As Object, e As EventArgs) Handles tbClienteNombre.Click

        Me.Cursor = Cursors.WaitCursor

        ' Only the customer code box is passed with the connection values and the operation date.
        Call ClicEntbClienteNombre(pServidor, pBaseDeDatos, pFechaDeOperacion, tbCliente)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnTipoDeCambio_Click(sender As Object, e As EventArgs) Handles tsbtnTipoDeCambio.Click
        ' The combo is refilled for the operation date before the first item is selected. Setting
        ' index 0 on an empty combo raises ArgumentOutOfRangeException, so this relies on the fill
        ' adding at least one item.
        Call LLenarComboMonedasYTDC(pBaseDeDatos, pServidor, pFechaDeOperacion, cmbTiposDeCambio)
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub

    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click

        ' The button is disabled while registration runs, which blocks a second click from
        ' registering twice. If btnRegistrarClick throws, the line that re-enables it is not
        ' reached.
        btnRegistrar.Enabled = False
        Call btnRegistrarClick()
        btnRegistrar.Enabled = True

    End Sub

    Private Sub ucCaja_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved
        ' ControlRemoved fires whenever a child is removed from this control's Controls
        ' collection. Each such removal closes the serial port if it is open.
        If serialPort.IsOpen Then
            serialPort.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shared focus handler for the four numeric header fields. It paints the field yellow. When
    ''' the on-screen keyboard option is on and the numeric keypad is active, the handler points the
    ''' keypad at the field and places it just below it. The alphanumeric keyboard and the Enter key
    ''' are hidden, so only one input pad shows at a time.
    ''' </summary>
    Private Sub CamposNumericos_GotFocus(sender As Object, e As EventArgs) Handles tbCotizacionRegistrada.GotFocus, tbVendedor.GotFocus, tbListaDePrecios.GotFocus, tbCliente.GotFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, pTecladoEnPantalla)

        ' sender is late-bound, so its Name is read at run time. A name outside these four cases
        ' only gets the painting and selection.
        Select Case sender.name
            Case "tbCotizacionRegistrada"
                If pTecladoEnPantalla = True Then
                    If UcTecladoNumerico1.TecladoNEP = True Then
                        'ucTecladoNumerico está en pantalla
                        UcTecladoNumerico1.CampoDestino = tbCotizacionRegistrada
                        ' PointToScreen of (0, Height) gives the field's bottom-left corner on
                        ' screen, and PointToClient converts it to this control's coordinates. A
                        ' field at (100, 40) with height 20 therefore puts the keypad at (100,
                        ' 60).
                        Dim PosTbDentroUcTec As Point = tbCotizacionRegistrada.PointToScreen(New Point(0, (tbCotizacionRegistrada.Height)))
                        Dim PosEnWnd As Point = Me.PointToClient(PosTbDentroUcTec)
                        UcTecladoNumerico1.Location = PosEnWnd
                        UcTecladoNumerico1.Visible = True
                        UcTecladoNumerico1.Enabled = True
                        UcTecladoAlfanumerico1.Visible = False
                        UcTecladoAlfanumerico1.Enabled = False
                        UcTeclaEnter1.Visible = False
                        UcTeclaEnter1.Enabled = False
                        ' BringToFront keeps the keypad above the sibling controls it overlaps.
                        UcTecladoNumerico1.BringToFront()
                    End If
                End If
            Case "tbVendedor"
                If pTecladoEnPantalla = True Then
                    If UcTecladoNumerico1.TecladoNEP = True Then
                        'ucTecladoNumerico está en pantalla
                        UcTecladoNumerico1.CampoDestino = tbVendedor
                        Dim PosTbDentroUcTec As Point = tbVendedor.PointToScreen(New Point(0, (tbVendedor.Height)))
                        Dim PosEnWnd As Point = Me.PointToClient(PosTbDentroUcTec)
                        UcTecladoNumerico1.Location = PosEnWnd
                        UcTecladoNumerico1.Visible = True
                        UcTecladoNumerico1.Enabled = True
                        UcTecladoAlfanumerico1.Visible = False
                        UcTecladoAlfanumerico1.Enabled = False
                        UcTeclaEnter1.Visible = False
                        UcTeclaEnter1.Enabled = False
                        UcTecladoNumerico1.BringToFront()
                    End If
                End If
            Case "tbCliente"
                If pTecladoEnPantalla = True Then
                    If UcTecladoNumerico1.TecladoNEP = True Then
                        'ucTecladoNumerico está en pantalla
                        UcTecladoNumerico1.CampoDestino = tbCliente
                        Dim PosTbDentroUcTec As Point = tbCliente.PointToScreen(New Point(0, (tbCliente.Height)))
                        Dim PosEnWnd As Point = Me.PointToClient(PosTbDentroUcTec)
                        UcTecladoNumerico1.Location = PosEnWnd
                        UcTecladoNumerico1.Visible = True
                        UcTecladoNumerico1.Enabled = True
                        UcTecladoAlfanumerico1.Visible = False
                        UcTecladoAlfanumerico1.Enabled = False
                        UcTeclaEnter1.Visible = False
                        UcTeclaEnter1.Enabled = False
                        UcTecladoNumerico1.BringToFront()
                    End If
                End If
            Case "tbListaDePrecios"
                If pTecladoEnPantalla = True Then
                    If UcTecladoNumerico1.TecladoNEP = True Then
                        'ucTecladoNumerico está en pantalla
                        UcTecladoNumerico1.CampoDestino = tbListaDePrecios
                        Dim PosTbDentroUcTec As Point = tbListaDePrecios.PointToScreen(New Point(0, (tbListaDePrecios.Height)))
                        Dim PosEnWnd As Point = Me.PointToClient(PosTbDentroUcTec)
                        UcTecladoNumerico1.Location = PosEnWnd
                        UcTecladoNumerico1.Visible = True
                        UcTecladoNumerico1.Enabled = True
                        UcTecladoAlfanumerico1.Visible = False
                        UcTecladoAlfanumerico1.Enabled = False
                        UcTeclaEnter1.Visible = False
                        UcTeclaEnter1.Enabled = False
                        UcTecladoNumerico1.BringToFront()
                    End If
                End If
        End Select

        ' Selecting all text lets the next keystroke or keypad entry replace the current value.
        ' DoEvents processes pending messages so the repaint shows at once, and other queued
        ' events can run before this handler returns.
        sender.select()
        sender.selectall()
        sender.refresh()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Chooses the on-screen pad from the capture step held as text in tbProcesoDeCaptura. The
    ''' numeric keypad is used for 2 and 3 and the alphanumeric keyboard for 0, 1 and 4; any other
    ''' step only gets the yellow background. The text is converted for each comparison, and Or
    ''' evaluates both sides, so non-numeric text raises InvalidCastException.
    ''' </summary>
    Private Sub tbCaptura_GotFocus(sender As Object, e As EventArgs) Handles tbCaptura.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, pTecladoEnPantalla)
        If tbProcesoDeCaptura.Text = 2 Or
        tbProcesoDeCaptura.Text = 3 Then 'si está capturando cantidad o precio
            '**************************************************************************
            'primero verificamos si el teclado está encendido UcTecladoNumerico1.TecladoNEP = True
            If pTecladoEnPantalla = True Then

                ' If the option is on but the keypad is inactive, nothing else happens, and the
                ' text is not selected either.
                If UcTecladoNumerico1.TecladoNEP = True Then
                    'ucTecladoNumerico está en pantalla
                    UcTecladoNumerico1.CampoDestino = tbCaptura
                    Dim PosTbDentroUcTec As Point = tbCaptura.PointToScreen(New Point(0, (tbCaptura.Height)))
                    Dim PosEnWnd As Point = Me.PointToClient(PosTbDentroUcTec)
                    UcTecladoNumerico1.Location = PosEnWnd
                    UcTecladoAlfanumerico1.Visible = False
                    UcTecladoAlfanumerico1.Enabled = False
                    UcTecladoNumerico1.Visible = True
                    UcTecladoNumerico1.Enabled = True
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False
                    UcTecladoNumerico1.BringToFront()
                End If
            Else 'no hay teclado en pantalla
                ' Without on-screen keyboards the content is selected instead, so typing replaces
                ' it.
                tbCaptura.Select()
                tbCaptura.SelectAll()
                tbCaptura.Refresh()
            End If

        ElseIf tbProcesoDeCaptura.Text = 0 Or
        tbProcesoDeCaptura.Text = 1 Or
        tbProcesoDeCaptura.Text = 4 Then 'si está capturando nombre o descripción
            '**************************************************************************
            'primero verificamos si el teclado está encendido
            If pTecladoEnPantalla = True Then

                ' The alphanumeric branch places its keyboard exactly as the numeric branch does
                ' and hides the numeric keypad and the Enter key.
                If UcTecladoAlfanumerico1.TecladoANEP = True Then
                    'ucTecladoAlfanumerico  está en pantalla
                    UcTecladoAlfanumerico1.CampoDestino = tbCaptura
                    Dim PosTbDentroUcTec As Point = tbCaptura.PointToScreen(New Point(0, (tbCaptura.Height)))
                    Dim PosEnWnd As Point = Me.PointToClient(PosTbDentroUcTec)
                    UcTecladoAlfanumerico1.Location = PosEnWnd
                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False
                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False
                    UcTecladoAlfanumerico1.BringToFront()
                End If

            Else 'no hay teclado en pantalla
                tbCaptura.Select()
                tbCaptura.SelectAll()
                tbCaptura.Refresh()
            End If


        End If
        ' DoEvents lets the keyboard changes paint before the handler returns.
        Application.DoEvents()
    End Sub

End Class
