Imports System.Data.SqlClient
Imports System.Drawing.Point

Imports System.Data
Imports System.Double
Imports MiveRa.Log
Imports System.Math
Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Opens the customer catalog through ClicEnBtnCliente. It passes the connection values, the
    ''' operation date, the points flag and every customer box and field that the selection fills.
    ''' Then it returns focus to the first visible capture control. tbCaptura wins over cboPrecio,
    ''' and if neither is visible, focus stays where the catalog left it.
    ''' </summary>
    Private Sub btnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        Cursor = Cursors.WaitCursor

        'DESPLIEGA CATALOGO DE CLIENTES Y DEVUELVE EL CODIGO
        ClicEnBtnCliente(pBaseDeDatos, pServidor, pFechaDeOperacion, pNombreDeUsuario, pManejaSistemaDePuntos, Me, LimiteDeCredito, Disponible, tbCliente, tbClienteNombre, RFCCliente, lblAlarmaR, tbListaDePrecios, tbPuntosAcumulados, tbPuntosPorVenta, ttCotizacion,
                        PersonaFoM, usoCFDIxCliente, ClaveRegimenFiscal, RegimenFiscal)

        ' The same tbCaptura-then-cboPrecio focus rule closes most button handlers below, so the
        ' keypad or keyboard attached by the GotFocus handlers reappears after each button tap.
        If tbCaptura.Visible = True Then
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Focus()
        End If

        Cursor = Cursors.Default
    End Sub

    '***************************************            BOTON [DESCUENTO]
    Private Sub btnDescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescuento.Click

        ' Every amount starts at zero, so closing the dialog without accepting leaves Descuento at
        ' 0 and the reprocessing step further down is skipped.
        Dim Descuento As Decimal = 0.0
        Dim DescuentoGeneral As Decimal = 0.0
        Dim DescuentoGeneralMN As Decimal = 0.0
        Dim ImporteVentaFinalConDescVenta As Decimal = 0.0
        Dim ImporteVentaFinalConDescVentaMN As Decimal = 0.0

        Dim dlgPorcentajeDescuento As New frmPorcentajeDescuento

        ' The dialog gets both currencies, the selected exchange rate and both totals. tbTotal and
        ' tbTotalMN are text boxes, so their text is converted to the property types on
        ' assignment.
        dlgPorcentajeDescuento.MonedaNacional = pMonedaNacional
        dlgPorcentajeDescuento.Moneda = pMonedaCotizacion
        dlgPorcentajeDescuento.TipoDeCambio = pTdCSel
        dlgPorcentajeDescuento.ImporteVenta = tbTotal.Text
        dlgPorcentajeDescuento.ImporteVentaMN = tbTotalMN.Text
        ' The final amounts are zeroed going in because the dialog is expected to return them
        ' after the discount is applied.
        dlgPorcentajeDescuento.ImporteVentaFinal = 0.0
        dlgPorcentajeDescuento.ImporteVentaFinalMN = 0.0

        dlgPorcentajeDescuento.StartPosition = FormStartPosition.CenterParent
        ' The call blocks until the dialog closes. CenterParent with Me as owner places it over
        ' the form that hosts this control.
        dlgPorcentajeDescuento.ShowDialog(Me)

        ' The dialog's tbSalir text is the accept signal. Only "A" copies results back; any other
        ' value keeps all five amounts at zero.
        If dlgPorcentajeDescuento.tbSalir.Text = "A" Then
            ' Each value goes through ToString and is converted back to Decimal with the current
            ' culture, which rounds it. The percentage is rounded to four decimals, e.g. 12.345678
            ' becomes "12.3457", then 12.3457. The amounts are rounded to six decimals.
            Descuento = dlgPorcentajeDescuento.Descuento.ToString("n4")
            DescuentoGeneral = dlgPorcentajeDescuento.ImporteDescuento.ToString("n6")
            DescuentoGeneralMN = dlgPorcentajeDescuento.ImporteDescuentoMN.ToString("n6")
            ImporteVentaFinalConDescVenta = dlgPorcentajeDescuento.ImporteVentaFinal.ToString("n6")
            ImporteVentaFinalConDescVentaMN = dlgPorcentajeDescuento.ImporteVentaFinalMN.ToString("n6")
        End If

        ' All results were read above, so the dialog can now be disposed; nothing after this point
        ' touches it.
        dlgPorcentajeDescuento.Hide()
        dlgPorcentajeDescuento.Dispose()
        dlgPorcentajeDescuento = Nothing

        ' Only a positive percentage changes the quote. A zero or negative result leaves
        ' tbPorcentajeDescuento and the captured lines untouched.
        If Descuento > 0 Then
            ' The mask shows at least two and at most four decimals with thousands grouping, so
            ' 12.5 shows "12.50", 7.1234 shows "7.1234" and 1234.5 shows "1,234.50".
            tbPorcentajeDescuento.Text = Format(Descuento, "###,###,###,##0.00##")
            ' The percentage is handed over together with the discount and final amounts in both
            ' the quote currency and national currency, so both columns can be recalculated.
            Call ReprocesarPorDescuentoPorVenta(Descuento, DescuentoGeneral, DescuentoGeneralMN, ImporteVentaFinalConDescVenta, ImporteVentaFinalConDescVentaMN)
        End If
    End Sub

    ''' <summary>
    ''' All reprocessing logic lives in btnReprocesarClick; this handler only routes the click.
    ''' </summary>
    Private Sub btnReprocesar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReprocesar.Click
        btnReprocesarClick()
    End Sub

    '***************************************            BOTON [VENDEDOR]
    Private Sub btnVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVendedor.Click
        ' Opens the salesperson catalog; ClicEnBtnVendedor receives the code, name and commission
        ' boxes to fill. Focus then returns to the visible capture control.
        Cursor = Cursors.WaitCursor

        'DESPLIEGA CATALOGO DE VENDEDORES Y DEVUELVE EL CODIGO
        ClicEnBtnVendedor(pBaseDeDatos, pServidor, pNombreDeUsuario, Me, tbVendedor, tbVendedorNombre, tbPorcentajeComision, ttCotizacion)


        If tbCaptura.Visible = True Then
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Focus()
        End If

        Cursor = Cursors.Default
    End Sub
    '********************************************************************************************************************
    '                        PROCESO DE LA CAPTURA DE LA COTIZACION
    '********************************************************************************************************************
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' Runs ClicEnBtnF1 under the wait cursor. Select plus Focus puts the caret in tbCaptura,
        ' or else in cboPrecio, afterwards.
        Cursor = Cursors.WaitCursor

        ClicEnBtnF1()

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
        End If
        Cursor = Cursors.Default
    End Sub

    '*********************************************************************************
    '                        BOTON [BUSCAR]
    '*********************************************************************************
    Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click
        ' Product search runs through BuscarProducto. The capture control is reselected so the
        ' next scan or key goes straight into it.
        Cursor = Cursors.WaitCursor

        BuscarProducto()

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
        End If

        Cursor = Cursors.Default
    End Sub

    '*********************************************************************************
    '                        BOTON [CONSULTAR EXISTENCIA]
    '*********************************************************************************
    Private Sub btnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF4.Click
        ' The stock query is scoped by pAlmacen. Nothing on the quote is changed here; only focus
        ' is restored afterwards.
        Cursor = Cursors.WaitCursor

        ClicEnBtnF4(pBaseDeDatos, pServidor, pAlmacen, pNombreDeUsuario)

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
        End If
        Cursor = Cursors.Default
    End Sub

    '*********************************************************************************
    '                        BOTON [CONSULTAR PRECIO]
    '*********************************************************************************
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        ' The price query receives the store, connection credentials, pWSLocal and Me as owner. As
        ' with stock, only focus handling follows.
        Cursor = Cursors.WaitCursor

        ConsultarPrecio(pAlmacen, pBaseDeDatos, pServidor, pUsuario, pPassword, pWSLocal, Me)

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
        End If

        Cursor = Cursors.Default
    End Sub

    '*********************************************************************************
    '                   BOTON [MANTENER LA FORMA ORIGINA]
    '*********************************************************************************
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
    End Sub

    '*********************************************************************************
    '                        BOTON [COTIZACION]
    '*********************************************************************************
    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
        ' A reprint needs a previous quote. Both tbAlmacen and tbCotizacion must hold numeric
        ' text, and empty text fails IsNumeric. Because And is used, both checks are always
        ' evaluated.
        Cursor = Cursors.WaitCursor

        If IsNumeric(tbAlmacen.Text) = True And IsNumeric(tbCotizacion.Text) = True Then
            ' GenerarCotizacionT receives the application folder and uv_Operacion. Otherwise the
            ' user only gets the warning box.
            GenerarCotizacionT(Application.StartupPath, uv_Operacion)
        Else
            MsgBox("No hay una cotizacion previa que reimprimir", MsgBoxStyle.Exclamation, "NO HAY COTIZACION PREVIA")
        End If

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
        End If
        Cursor = Cursors.Default
    End Sub

    '********************************************************************************************************************
    '*********************************************************************************
    '                        BOTON [ARTICULO]
    '*********************************************************************************
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        ' tbProcesoDeCaptura is handed to ClicEnBtnF8 along with tbCaptura. That field's value
        ' decides which keyboard tbCaptura_GotFocus shows, so the refocus below reflects any step
        ' change made here.
        Cursor = Cursors.WaitCursor

        ClicEnBtnF8(tbProcesoDeCaptura, tbCaptura, Me)

        ' Unlike the other handlers, the cursor is restored before focus moves, so the GotFocus
        ' handlers run with the normal cursor.
        Cursor = Cursors.Default
        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        ElseIf cboPrecio.Visible = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
        End If

    End Sub

    '*********************************************************************************
    '                        BOTON [CONTADOR MAS]
    '*********************************************************************************
    Private Sub btnMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMas.Click
        ' The plus counter acts on tbCaptura's text through ClicEnBtnMas. Focus then goes back to
        ' tbCaptura unconditionally, even if cboPrecio is the visible capture control.
        Cursor = Cursors.WaitCursor

        ClicEnBtnMas(tbCaptura)

        tbCaptura.Select()
        tbCaptura.Focus()
        Cursor = Cursors.Default
    End Sub

    '*********************************************************************************
    '                        BOTON [CONTADOR MENOS]
    '*********************************************************************************
    Private Sub btnMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenos.Click
        ' The mirror of the plus counter: ClicEnBtnMenos acts on tbCaptura, which is then always
        ' reselected.
        Cursor = Cursors.WaitCursor

        ClicEnBtnMenos(tbCaptura)

        tbCaptura.Select()
        tbCaptura.Focus()
        Cursor = Cursors.Default
    End Sub

    '*********************************************************************************
    '                        BOTON [NUEVA COTIZACION]
    '*********************************************************************************
    Private Sub btnNuevaCotizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevaCotizacion.Click
        ' Puts the screen into capture mode through ControlesEnOperacion. Of these four buttons
        ' only Cancelar stays enabled, so a new quote cannot be started twice, printed or
        ' registered from this state without further enabling elsewhere.
        Cursor = Cursors.WaitCursor

        ControlesEnOperacion()
        btnNuevaCotizacion.Enabled = False
        btnImprimir.Enabled = False
        btnRegistrar.Enabled = False
        btnCancelar.Enabled = True

        Cursor = Cursors.Default
    End Sub

    '*********************************************************************************
    '                        BOTON [IMPRIMIR]
    '*********************************************************************************
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' Printing is delegated entirely to btnImprimirClick; this handler adds no checks or
        ' cursor changes.
        btnImprimirClick()
    End Sub

    '*********************************************************************************
    '                                        BOTON [CANCELAR]
    '*********************************************************************************
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' MsgBox returns a MsgBoxResult, which is stored as an Integer and compared with
        ' MsgBoxResult.Yes.
        Dim Respuesta As Integer

        ' DefaultButton2 makes No the default, so pressing Enter keeps the quote. Only an explicit
        ' Yes discards it.
        Respuesta = MsgBox("Desea cancelar la operación?. Si realizó alguna modificación presione [Registrar], en caso contrario continue.", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "CANCELAR COTIZACION")

        If Respuesta = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            ' The order matters. Controls go back to the start state first, then every per-product
            ' capture field and ArrSubPro are cleared through LimpiarCamposDeCapturaPorProducto,
            ' so no half-captured line survives into the next quote.
            ControlesEnInicioDeOperacion()
            Call LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN,
                                       cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN,
                                       cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado,
                                       cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

            ' These buttons end in the reverse of the new-quote state. Registering is off, a new
            ' quote can start, and the action buttons and grid are disabled until then.
            btnRegistrar.Enabled = False
            btnNuevaCotizacion.Enabled = True
            Call HabilitaBotonesYGrid(False)

            ' Focus lands on tbCotizacionRegistrada, whose GotFocus attaches the numeric keypad
            ' and whose F2 key opens the quote lookup.
            tbCotizacionRegistrada.Select()
            tbCotizacionRegistrada.Focus()

            Cursor = Cursors.Default

        End If
    End Sub

    '**************************************************************************************************************************************************************
    '***************************   clics en TEXTBOXES Y LABELS       **********************************************************************************************
    Private Sub lblAlarmaR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAlarmaR.Click
        ' Clicking the red alarm label hands it to ClicEnlblAlarma.
        Cursor = Cursors.WaitCursor
        ClicEnlblAlarma(lblAlarmaR)
        Cursor = Cursors.Default
    End Sub

    '**************************************************************************************************************************************************************
    '***************************   clics en TEXTBOXES Y LABELS       **********************************************************************************************
    Private Sub tbClienteNombre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbClienteNombre.Click
        ' Clicking the customer name passes the customer code box and operation date to
        ' ClicEntbClienteNombre; the name box itself is not passed.
        Cursor = Cursors.WaitCursor
        ClicEntbClienteNombre(pServidor, pBaseDeDatos, pFechaDeOperacion, tbCliente)
        Cursor = Cursors.Default
    End Sub

    '**************************************************************************************************************************************************************
    '***************************   clic en el boton TIPO DE CAMBIO   **********************************************************************************************
    Private Sub tsbtnTipoDeCambio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTipoDeCambio.Click

        'LLena combo de Tipo de Cambio con las monedas y sus TdC vigentes
        LLenarComboMonedasYTDC(pBaseDeDatos, pServidor, pFechaDeOperacion, cmbTiposDeCambio)

        ' Selects the first currency. Setting index 0 on a combo with no items throws
        ' ArgumentOutOfRangeException, so the fill above must add at least one entry.
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub

    '********************************************************************************************************************************
    '***************************** [REGISTRAR] - [GUARDAR] **************************************************************************
    Private Sub btnRegistrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        ' The button is disabled before btnRegistrarClick starts, so a second tap during the save
        ' cannot register the quote twice. This handler never enables it again.
        btnRegistrar.Enabled = False
        btnRegistrarClick()
    End Sub

    ''' <summary>
    ''' ControlRemoved fires whenever any child control is removed from this control, not only on
    ''' closing. Each time, the serial port is closed if it is open.
    ''' </summary>
    Private Sub ucCaja_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        If serialPort.IsOpen Then serialPort.Close()
    End Sub

    ''' <summary>
    ''' Shared by the four numeric entry fields. Each one is painted yellow and, when on-screen
    ''' keyboards are on and UcTecladoNumerico1.TecladoNEP is set, gets the numeric keypad attached
    ''' under it. Sender is late-bound, so its name, Select, SelectAll and Refresh are resolved at
    ''' run time.
    ''' </summary>
    Private Sub CamposNumericos_GotFocus(sender As Object, e As EventArgs) Handles tbListaDePrecios.GotFocus, tbCliente.GotFocus, tbVendedor.GotFocus, tbCotizacionRegistrada.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, pTecladoEnPantalla)

        ' The case is matched on the control's Name, so renaming one of these text boxes silently
        ' stops its keypad from appearing.
        Select Case sender.name
            Case "tbCotizacionRegistrada"
                If pTecladoEnPantalla Then
                    If UcTecladoNumerico1.TecladoNEP Then
                        UcTecladoNumerico1.CampoDestino = tbCotizacionRegistrada

                        ' PointToScreen of (0, Height) is the field's bottom-left corner on
                        ' screen. PointToClient turns it into this control's coordinates for
                        ' Location. A box at (100, 40) that is 25 high, placed directly on this
                        ' control, puts the keypad at (100, 65).
                        Dim ctrlPosition As System.Drawing.Point = tbCotizacionRegistrada.PointToScreen(New System.Drawing.Point(0, tbCotizacionRegistrada.Height))
                        Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                        UcTecladoNumerico1.Location = formPosition

                        UcTecladoNumerico1.Visible = True
                        UcTecladoNumerico1.Enabled = True
                        ' Only one input aid is shown at a time. The alphanumeric keyboard and the
                        ' Enter key are hidden and disabled whenever the numeric keypad is
                        ' attached.
                        UcTecladoAlfanumerico1.Visible = False
                        UcTecladoAlfanumerico1.Enabled = False

                        UcTeclaEnter1.Visible = False
                        UcTeclaEnter1.Enabled = False

                        ' BringToFront makes the keypad draw over the grid and other controls it
                        ' overlaps.
                        UcTecladoNumerico1.BringToFront()
                    End If
                End If
            Case "tbVendedor"
                If pTecladoEnPantalla Then
                    If UcTecladoNumerico1.TecladoNEP Then
                        UcTecladoNumerico1.CampoDestino = tbVendedor

                        Dim ctrlPosition As System.Drawing.Point = tbVendedor.PointToScreen(New System.Drawing.Point(0, tbVendedor.Height))
                        Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                        UcTecladoNumerico1.Location = formPosition

                        UcTecladoNumerico1.Visible = True
                        UcTecladoNumerico1.Enabled = True
                        UcTecladoAlfanumerico1.Visible = False
                        UcTecladoAlfanumerico1.Enabled = False

                        UcTeclaEnter1.Visible = False
                        UcTeclaEnter1.Enabled = False

                        UcTecladoNumerico1.BringToFront()
                    End If
                End If
            ' The customer and price-list fields behave exactly like the salesperson and quote
            ' fields, differing only in the destination and anchor control.
            Case "tbCliente"
                If pTecladoEnPantalla Then
                    If UcTecladoNumerico1.TecladoNEP Then
                        UcTecladoNumerico1.CampoDestino = tbCliente

                        Dim ctrlPosition As System.Drawing.Point = tbCliente.PointToScreen(New System.Drawing.Point(0, tbCliente.Height))
                        Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                        UcTecladoNumerico1.Location = formPosition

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
                If pTecladoEnPantalla Then
                    If UcTecladoNumerico1.TecladoNEP Then
                        UcTecladoNumerico1.CampoDestino = tbListaDePrecios

                        Dim ctrlPosition As System.Drawing.Point = tbListaDePrecios.PointToScreen(New System.Drawing.Point(0, tbListaDePrecios.Height))
                        Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                        UcTecladoNumerico1.Location = formPosition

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

        ' These steps run for every field, keyboard or not. The whole text is selected so the next
        ' entry replaces it, and DoEvents lets the repaint and keypad show before the event
        ' returns.
        sender.select()
        sender.selectall()
        sender.refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The keyboard for tbCaptura depends on the capture step in tbProcesoDeCaptura. Steps 2 and 3
    ''' get the numeric keypad, steps 0, 1 and 4 get the alphanumeric keyboard, and any other step
    ''' only gets the yellow background.
    ''' </summary>
    Private Sub tbCaptura_GotFocus(sender As Object, e As EventArgs) Handles tbCaptura.GotFocus
        oProcGenerales.PintaFondoDelObjeto(tbCaptura, Color.Yellow, pTecladoEnPantalla)

        ' The text is compared with numbers, so it is converted to Double. Text that is not
        ' numeric raises InvalidCastException here. Or evaluates both comparisons.
        If tbProcesoDeCaptura.Text = 2 Or tbProcesoDeCaptura.Text = 3 Then
            If pTecladoEnPantalla Then
                If UcTecladoNumerico1.TecladoNEP Then
                    UcTecladoNumerico1.CampoDestino = tbCaptura

                    Dim ctrlPosition As System.Drawing.Point = tbCaptura.PointToScreen(New System.Drawing.Point(0, tbCaptura.Height))
                    Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                    UcTecladoNumerico1.Location = formPosition

                    UcTecladoAlfanumerico1.Visible = False
                    UcTecladoAlfanumerico1.Enabled = False
                    UcTecladoNumerico1.Visible = True
                    UcTecladoNumerico1.Enabled = True
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False

                    UcTecladoNumerico1.BringToFront()
                End If
            Else
                ' Without on-screen keyboards the text is selected for overwrite. With a keyboard
                ' attached, the current selection is left as it is.
                tbCaptura.Select()
                tbCaptura.SelectAll()
                tbCaptura.Refresh()
            End If

        ElseIf tbProcesoDeCaptura.Text = 0 Or tbProcesoDeCaptura.Text = 1 Or tbProcesoDeCaptura.Text = 4 Then
            If pTecladoEnPantalla Then
                If UcTecladoAlfanumerico1.TecladoANEP Then
                    UcTecladoAlfanumerico1.CampoDestino = tbCaptura

                    ' The alphanumeric keyboard is anchored at the field's bottom-left corner,
                    ' using the same screen-to-client conversion as the keypad.
                    Dim ctrlPosition As System.Drawing.Point = tbCaptura.PointToScreen(New System.Drawing.Point(0, tbCaptura.Height))
                    Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                    UcTecladoAlfanumerico1.Location = formPosition

                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False
                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True
                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False

                    UcTecladoAlfanumerico1.BringToFront()
                End If
            Else
                tbCaptura.Select()
                tbCaptura.SelectAll()
                tbCaptura.Refresh()
            End If
        End If
        Application.DoEvents()
    End Sub

    Private Sub tbODC_GotFocus(sender As Object, e As EventArgs) Handles tbODC.GotFocus
        oProcGenerales.PintaFondoDelObjeto(tbODC, Color.Yellow, pTecladoEnPantalla)

        If pTecladoEnPantalla Then
            If UcTecladoAlfanumerico1.TecladoANEP Then
                UcTecladoAlfanumerico1.CampoDestino = tbODC

                ' The x offset is tbODC.Width - keyboard width, measured from tbODC's own origin.
                ' For Width 200 and a 600-wide keyboard, the keyboard starts 400 pixels left of the
                ' field, so its right edge meets the field's; y is just below the field.
                Dim ctrlPosition As System.Drawing.Point = tbODC.PointToScreen(New System.Drawing.Point(tbODC.Width - UcTecladoAlfanumerico1.Width, tbODC.Height))
                Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                UcTecladoAlfanumerico1.Location = formPosition

                UcTecladoNumerico1.Visible = False
                UcTecladoNumerico1.Enabled = False
                UcTecladoAlfanumerico1.Visible = True
                UcTecladoAlfanumerico1.Enabled = True
                UcTeclaEnter1.Visible = False
                UcTeclaEnter1.Enabled = False

                UcTecladoAlfanumerico1.BringToFront()
            End If
        Else
            tbODC.Select()
            tbODC.SelectAll()
            tbODC.Refresh()
        End If
        Application.DoEvents()
    End Sub

    Private Sub cboPrecio_GotFocus(sender As Object, e As EventArgs) Handles cboPrecio.GotFocus

        ' The price combo only reacts in capture step 3. In every other step the handler returns
        ' at once, with no background or keyboard change.
        If tbProcesoDeCaptura.Text = 3 Then
            If pTecladoEnPantalla Then
                If UcTeclaEnter1.TecladoEEP Then
                    UcTeclaEnter1.ComboDestino = cboPrecio

                    ' The Enter key is placed at the combo's top-right corner, (Width, 0). The
                    ' alphanumeric keyboard is shown too but not moved, so it stays wherever it
                    ' was last positioned.
                    Dim ctrlPosition As System.Drawing.Point = cboPrecio.PointToScreen(New System.Drawing.Point(cboPrecio.Width, 0))
                    Dim formPosition As System.Drawing.Point = Me.PointToClient(ctrlPosition)
                    UcTeclaEnter1.Location = formPosition

                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False
                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True
                    UcTeclaEnter1.Visible = True
                    UcTeclaEnter1.Enabled = True

                    UcTeclaEnter1.BringToFront()
                End If
            Else
                ' Without on-screen keyboards, Select and Focus are called again from inside the
                ' combo's own GotFocus.
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub tbCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCliente.KeyDown

    End Sub

    ''' <summary>
    ''' Only F2 is handled. It opens the quote lookup through btnCotizacion_Click, passing the
    ''' KeyEventArgs as its EventArgs. Other keys pass through, and Handled is never set.
    ''' </summary>
    Private Sub tbCotizacion_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCotizacionRegistrada.KeyDown
        If e.KeyCode = Keys.F2 Then
            Cursor = Cursors.WaitCursor

            btnCotizacion_Click(sender, e)

            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' F2 in the salesperson code box opens the salesperson catalog just like the button. The
    ''' catalog handler sets and resets the cursor itself as well.
    ''' </summary>
    Private Sub tbVendedor_KeyDown(sender As Object, e As KeyEventArgs) Handles tbVendedor.KeyDown
        If e.KeyCode = Keys.F2 Then
            Cursor = Cursors.WaitCursor

            btnVendedor_Click(sender, e)

            Cursor = Cursors.Default
        End If
    End Sub

End Class
