Imports MiveRa
Imports clsAVI7N
Imports clsProcGenerales
Imports clsBuscar
Imports clsBuscarCotizacion
Imports clsBuscarPedido
Imports clsBuscarXP
Imports clsBuscarP
Imports clsCapturarSubProducto
Imports aviClientes
Imports syleRix
Imports melbeTra
Imports aviCorteDeCaja
Imports clsNumDeSerie
Imports valvoTra
Imports weldaDex
Imports clsImprimirNotaDeCredito
Imports clsFactura
Imports clsImprimirNota
Imports clsImprimirTicket
Imports melbeTor
Imports aviRptPedidos
Imports clsImprimirComprobantePago
Imports clsCapturaDePago
Imports clsEspere
Imports clsDesgloseDelIVA
Imports clsBuscarProveedor
Imports clsMostrarOC
Imports System.ComponentModel
Imports System.Threading
Imports System.IO.Ports

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' When the on-screen keyboard setting is on and UcTecladoAlfanumerico1.TecladoANEP is set, the
    ''' alphanumeric keyboard is tied to tbODC and placed just below it. With the setting off, the
    ''' box's text is selected instead. In both cases oProcGenerales.PintaFondoDelObjeto is called
    ''' first with yellow and the keyboard setting.
    ''' </summary>
    Private Sub tbODC_GotFocus(sender As Object, e As EventArgs) Handles tbODC.GotFocus
        '----------------------------------------------------------------------------------------------------------------
        'DEPENDIENDO DE LA CONFIGURACION DEL USUARIO SE MOSTRARA/OCULTARA EL TECLADO EN PANTALLA EN ESTA VENTANA.
        '----------------------------------------------------------------------------------------------------------------
        Call oProcGenerales.PintaFondoDelObjeto(tbODC, Color.Yellow, pTecladoEnPantalla)
        ' With the setting on but TecladoANEP false, nothing is placed or shown, and the text is
        ' not selected either.
        If pTecladoEnPantalla Then
            If UcTecladoAlfanumerico1.TecladoANEP Then
                '-----------------------------------
                'POSICIONAMIENTO DEL TECLADO ABC123
                '-----------------------------------
                UcTecladoAlfanumerico1.CampoDestino = tbODC
                ' The point is measured from tbODC's own top-left: y is the box height, which is
                ' just under the box, and x is Width minus the keyboard width. For example,
                ' Width 300 and a keyboard 500 wide give x = -200, y = Height, and that
                ' point is then turned into screen coordinates.
                Dim CordenadasEnLaVentana As Point = tbODC.PointToScreen(New Point(tbODC.Width - UcTecladoAlfanumerico1.Width, tbODC.Height))
                ' The screen point is turned back into this control's client coordinates, because
                ' Location is set in those coordinates.
                Dim Coordenadas As Point = Me.PointToClient(CordenadasEnLaVentana)
                UcTecladoAlfanumerico1.Location = Coordenadas
                ' Only the alphanumeric keyboard stays usable here. The numeric keyboard and the
                ' Enter key are both hidden and disabled, so they cannot take clicks while this
                ' field has focus.
                UcTecladoNumerico1.Visible = False
                UcTecladoNumerico1.Enabled = False
                UcTecladoAlfanumerico1.Visible = True
                UcTecladoAlfanumerico1.Enabled = True
                UcTeclaEnter1.Visible = False
                UcTeclaEnter1.Enabled = False
                ' BringToFront keeps the keyboard drawn above the grid and any other controls it
                ' overlaps after being moved.
                UcTecladoAlfanumerico1.BringToFront()
            End If
        Else
            ' Without the on-screen keyboard, the whole text is selected, so the next keystroke
            ' replaces the previous value.
            tbODC.Select() : tbODC.SelectAll() : tbODC.Refresh()
        End If
        ' DoEvents processes pending messages, so the moved or shown keyboard paints before the
        ' handler returns.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Acts only while the capture state in tbProcesoDeCaptura is 3, the price step. It then either
    ''' docks the Enter key beside the price combo or just focuses the combo.
    ''' </summary>
    Private Sub cboPrecio_GotFocus(sender As Object, e As EventArgs) Handles cboPrecio.GotFocus
        '------------------------------------------------------------------------------------------------------------------
        'if tbProcesoDeCaptura=3 se muestra el control cboPrecio, en caso contrario no debe mostrarse.
        '------------------------------------------------------------------------------------------------------------------
        If tbProcesoDeCaptura.Text = 3 Then
            '----------------------------------------------------------------------------------------------------------------
            'DEPENDIENDO DE LA CONFIGURACION DEL USUARIO SE MOSTRARA/OCULTARA EL TECLADO EN PANTALLA EN ESTA VENTANA.
            '----------------------------------------------------------------------------------------------------------------
            If pTecladoEnPantalla Then
                ' The Enter key is placed only when its TecladoEEP flag is set; otherwise nothing
                ' is shown.
                If UcTeclaEnter1.TecladoEEP Then
                    '-----------------------------------
                    'POSICIONAMIENTO DEL TECLADO ABC123
                    '-----------------------------------
                    UcTeclaEnter1.ComboDestino = cboPrecio
                    ' Point (Width, 0) in the combo's coordinates is its top-right corner. The
                    ' Enter key's left edge therefore sits flush against the right side of the
                    ' combo, aligned with its top. For example, a combo at screen x 400 and 120
                    ' wide puts the key at screen x 520.
                    Dim CordenadasEnLaVentana As Point = cboPrecio.PointToScreen(New Point(cboPrecio.Width, 0))
                    Dim Coordenadas As Point = Me.PointToClient(CordenadasEnLaVentana)
                    UcTeclaEnter1.Location = Coordenadas
                    ' The numeric keyboard is hidden and disabled. The alphanumeric keyboard and
                    ' the Enter key are made visible and enabled together, and the Enter key is
                    ' brought to the front.
                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False
                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True
                    UcTeclaEnter1.Visible = True
                    UcTeclaEnter1.Enabled = True
                    UcTeclaEnter1.BringToFront()
                End If
            Else
                ' Without the on-screen keyboard, the combo is selected and focused directly.
                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Key downs on tbCliente do nothing here. Its Enter handling lives in KeyPressEnTextosLlave.
    ''' </summary>
    Private Sub tbCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCliente.KeyDown
    End Sub
    ''' <summary>
    ''' F2 in the registered-quote box runs the same routine as clicking btnCotizacion. Any other
    ''' key falls through to the shared key-press handler.
    ''' </summary>
    Private Sub tbCotizacion_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCotizacionRegistrada.KeyDown
        '----------------------------------------------------------------------------------------------------------------------------
        'F2: PARA REALIZAR LA BUSQUEDA DE UNA COTIZACION
        '----------------------------------------------------------------------------------------------------------------------------
        If e.KeyCode = Keys.F2 Then
            ' The wait cursor covers the call, which runs on the UI thread, and is restored once
            ' the call returns.
            Me.Cursor = Cursors.WaitCursor
            ' The KeyEventArgs is passed on as the EventArgs the click handler expects.
            btnCotizacion_Click(sender, e)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' F2 in the salesperson box runs the same routine as clicking btnVendedor.
    ''' </summary>
    Private Sub tbVendedor_KeyDown(sender As Object, e As KeyEventArgs) Handles tbVendedor.KeyDown
        '----------------------------------------------------------------------------------------------------------------------------
        'F2: PARA REALIZAR LA BUSQUEDA DE UN VENDEDOR
        '----------------------------------------------------------------------------------------------------------------------------
        If e.KeyCode = Keys.F2 Then
            Me.Cursor = Cursors.WaitCursor
            btnVendedor_Click(sender, e)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' This is the function-key dispatcher for the main capture box. F1 through F10 and the keypad
    ''' plus and minus keys each call their own routine, wrapped in a wait cursor. Other keys are
    ''' left to tbCaptura_KeyPress.
    ''' </summary>
    Private Sub tbCaptura_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCaptura.KeyDown
        '----------------------------------------------------------------------------------------------------------------------------
        'F1: PARA REALIZAR LA BUSQUEDA DE PRECIOS ESPECIALES
        'F2: PARA REALIZAR LA BUSQUEDA DE PRODUCTOS
        'F3: CONSULTA DE EXISTENCIAS Y DE PRECIOS DEL PROUCTO,
        'F4: OPCIONES DE CORTE DE CAJA
        'F6: LISTA DE PRECIOS ESPECIALES TEMPORALES
        'F7: IMPRIMIR TICKET
        'F8: CANCELAR VENTA EN PROCESO
        'F9: ACTIVAR EL MODO DE CAPTURA MANUAL 
        'F10: MODIFICAR EL DESCUENTO APLICADO A LA VENTA
        '----------------------------------------------------------------------------------------------------------------------------
        If e.KeyCode = Keys.F1 Then
            Me.Cursor = Cursors.WaitCursor
            ClicEnBtnF1()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.F2 Then
            Me.Cursor = Cursors.WaitCursor
            BuscarProducto()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.F3 Then
            Me.Cursor = Cursors.WaitCursor
            ClicEnBtnF3()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.F4 Then
            Me.Cursor = Cursors.WaitCursor
            ' F4 hands the cash-close routine the database, server, warehouse and user name.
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
            ' F7 prints the ticket from the application's startup folder for the sale id held in
            ' uv_IdVentaE.
            GenerarTicket(Application.StartupPath, uv_IdVentaE)
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.F8 Then
            Me.Cursor = Cursors.WaitCursor
            ' F8 receives the state box, the capture box and this control itself.
            ClicEnBtnF8(tbProcesoDeCaptura, tbCaptura, Me)
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Cursor = Cursors.WaitCursor
            ' TamañoMediano is raised to subscribers before the F9 routine runs; F10 does the
            ' same.
            RaiseEvent TamañoMediano()
            ClicEnBtnF9(pServidor, pBaseDeDatos, pFechaDeOperacion, pAlmacen, pCaja, pMonedaNacional, pUsuario)
            ' Focus is put back in tbCaptura afterwards, so the next scan or keystroke lands in
            ' the capture box.
            tbCaptura.Select()
            tbCaptura.Focus()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.F10 Then
            Me.Cursor = Cursors.WaitCursor
            RaiseEvent TamañoMediano()
            ClicEnBtnF10(pServidor, pBaseDeDatos, pFechaDeOperacion, pAlmacen, pCaja, pMonedaNacional, pUsuario)
            tbCaptura.Select()
            tbCaptura.Focus()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.Add Then
            Me.Cursor = Cursors.WaitCursor
            ' Only the numeric keypad plus and minus keys (Keys.Add, Keys.Subtract) reach these
            ' branches. Each passes the capture box to its routine and refocuses it afterwards.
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
    ''' This key-press handler is shared by the quote, salesperson, price-list and customer boxes.
    ''' Enter runs the lookup for the box that fired. Any other key passes only if it is accepted as
    ''' a number.
    ''' </summary>
    Private Sub KeyPressEnTextosLlave(sender As Object, e As KeyPressEventArgs) Handles tbCotizacionRegistrada.KeyPress, tbVendedor.KeyPress, tbListaDePrecios.KeyPress, tbCliente.KeyPress
        ' Tecla is the character code of the upper-cased key: 13 is Enter and 27 is Esc.
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        Dim Cotizacion As Integer = 0
        Dim Cliente As Integer = 0
        Dim Vendedor As Integer = 0
        ' All three boxes are parsed on every keystroke. A box whose text is not numeric counts as
        ' 0, so an empty quote box leads to the "must specify" message below.
        If IsNumeric(tbCotizacionRegistrada.Text) Then Cotizacion = CInt(tbCotizacionRegistrada.Text)
        If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)
        If IsNumeric(tbVendedor.Text) Then Vendedor = CInt(tbVendedor.Text)
        If Tecla = 13 Then
            '-----------------------------------------------------------------------------------------------------------------------------
            'USUARIO PRESIONO LA TECLA ENTER
            '-----------------------------------------------------------------------------------------------------------------------------
            Select Case sender.Name
                Case "tbCotizacionRegistrada"
                    ' Only a positive number loads a quote. For example, "0" or "" shows the
                    ' message, while "125" loads quote 125.
                    If Cotizacion > 0 Then
                        Call CargaCotizacionAVenta()
                    Else
                        MsgBox("Debe especificar un numero de cotizacion.", MsgBoxStyle.Exclamation, "NUMERO DE COTIZACION")
                    End If
                Case "tbCliente"
                    Me.Cursor = Cursors.WaitCursor
                    ' The customer box is passed with the name, price-list and points boxes, the
                    ' credit fields and the invoicing fields that the lookup works with.
                    EnterEnCliente(pBaseDeDatos, pServidor, pManejaSistemaDePuntos, pFechaDeOperacion, tbCliente, RFCCliente, lblAlarmaR, tbClienteNombre, tbListaDePrecios, tbPuntosAcumulados, tbPuntosPorVenta, LimiteDeCredito, Disponible, ClienteCargado, ttCaja, PersonaFoM, usoCFDIxCliente, FacturarModoPrueba, Addenda, ClaveRegimenFiscal, RegimenFiscal)
                    ' After the customer lookup, focus goes back to tbCaptura so product capture
                    ' continues.
                    tbCaptura.Select()
                    tbCaptura.Focus()
                    Me.Cursor = Cursors.Default
                Case "tbVendedor"
                    Me.Cursor = Cursors.WaitCursor
                    ' The salesperson lookup receives the code box plus the name and commission
                    ' boxes.
                    EnterEnVendedor(pBaseDeDatos, pServidor, tbVendedor, tbVendedorNombre, tbPorcentajeComision, ttCaja)
                    tbCaptura.Select()
                    tbCaptura.Focus()
                    Me.Cursor = Cursors.Default
            End Select
        Else
            '-----------------------------------------------------------------------------------------------------------------------------
            'SOLO SE PERMITEN NUMEROS
            '-----------------------------------------------------------------------------------------------------------------------------
            Tecla = oProcGenerales.SoloNumeros(Tecla, False)
            ' A zero from SoloNumeros means the key is refused, and setting Handled keeps the
            ' character out of the box.
            If Tecla = 0 Then e.Handled = True
        End If
        ' Enter and Esc are always marked handled, so the box does not process them as typed
        ' characters.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Key-press handler for tbCaptura, driven by the state in tbProcesoDeCaptura: 0 and 5 take a
    ''' product code, 1 a description, 2 a quantity and 3 a price. Enter hands the text to that
    ''' step's Procesa routine. Esc steps back or cancels the product, and other keys are filtered
    ''' by state.
    ''' </summary>
    Private Sub tbCaptura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCaptura.KeyPress
        ' NumericoOLetras holds the code returned by the letters-and-digits filter, to be compared
        ' with the key that was pressed.
        Dim Tecla, NumericoOLetras As Short
        Tecla = Asc(UCase(e.KeyChar))
        ' On Esc, column 6 of the last row is treated as the sign of a finished row. A numeric
        ' value means the product was fully captured, so only the box is cleared. A blank means
        ' the row is partial and is removed.
        If Tecla = 27 Then
            '----------------------------------------------------------------------------
            'El usuario presionó la tecla ESC
            '----------------------------------------------------------------------------
            If tbProcesoDeCaptura.Text = 0 Then
                '------------------------------------------------------------------------
                'Se presiono la tecla ESC en la captura del Código del producto
                '------------------------------------------------------------------------
                If tbCaptura.Text.Trim() > "" Then
                    '------------------------------------------------------------------------
                    'Existe el Código del producto capturado
                    '------------------------------------------------------------------------
                    If dgvCaja.Rows.Count > 0 AndAlso IsNumeric(dgvCaja.Item(6, dgvCaja.Rows.Count - 1).Value) Then
                        '-----------------------------------------------------------------------------------------------
                        'El renglon mas reciente esta completo el Ultimo renglon ya fue validado en su captura
                        '-----------------------------------------------------------------------------------------------
                        tbCaptura.Text = "" 'Se Limpia el registro,
                        ' The completed row stays in the grid. Only the capture box is emptied,
                        ' and the buttons and grid are re-enabled.
                        Call HabilitaBotonesYGrid(True)
                    Else
                        '---------------------------------------------------------------------------------------------------------------- 
                        'El renglon mas reciente esta incompleto el Ultimo renglon deberá eliminarse, para insertarse el nuevo registro
                        '----------------------------------------------------------------------------------------------------------------

                        tbCaptura.Text = ""
                        ' Every per-product capture variable is reset before the partial row is
                        ' dropped, so no value leaks into the next product.
                        LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                        ' This guard keeps RemoveAt from being called with index -1 on an empty
                        ' grid.
                        If dgvCaja.Rows.Count > 0 Then
                            ' Column 1 of the row at cNumeroDeRenglon is blanked, then the grid's
                            ' last row is removed.
                            dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                            dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                        End If
                        Call HabilitaBotonesYGrid(True)
                    End If
                End If
            ElseIf tbProcesoDeCaptura.Text = 1 Then
                '---------------------------------------------
                'Se presiono la tecla ESC en la captura de la descripcion
                '---------------------------------------------
                dgvCaja.Item(3, cNumeroDeRenglon).Value = "" '--> Si se presiona la Tecla ESC el renglon se eliminará y la captura se cancelará
                ' Esc during the description step blanks column 3 and goes back to state 0. The
                ' product code is shown again, selected, so it can be retyped or re-entered.
                tbProcesoDeCaptura.Text = 0 'Se continua con el siguiente estado
                tbCaptura.Text = cProducto
                Call oProcGenerales.SeleccionaElTexto(tbCaptura)
            ElseIf tbProcesoDeCaptura.Text = 2 Then
                '------------------------------------------------------------------------------------------------------------------------
                'Se presiono la tecla ESC en la captura de la Cantidad 
                '------------------------------------------------------------------------------------------------------------------------
                '------------------------------------------------------------------------------------------------------------------------
                'Se cancelara la captura del producto
                '------------------------------------------------------------------------------------------------------------------------
                Try
                    ' Each step is wrapped in its own Try with an empty Catch. A missing row or a
                    ' port error therefore does not stop the rest of the Esc handling.
                    dgvCaja.Item(4, cNumeroDeRenglon).Value = "" '--> Si se presiona la Tecla ESC el renglon se eliminará y la captura se cancelará
                Catch ex As Exception
                End Try
                Try
                    ' The scale's serial port is closed, so no further weight readings arrive
                    ' while stepping back.
                    If serialPort.IsOpen Then serialPort.Close()
                Catch ex As Exception
                End Try
                ' If the description is editable, Esc returns to state 1 with the current
                ' description selected. Otherwise the whole product is cancelled, the same way as
                ' a partial row in state 0.
                If cPermiteCambiarDescripcion Then
                    tbProcesoDeCaptura.Text = 1
                    tbCaptura.Text = cDescripcion
                    Call oProcGenerales.SeleccionaElTexto(tbCaptura)
                Else
                    '-- Sí la descripción de los productos NO puede cambiarse, se cancelara la captura del producto
                    tbProcesoDeCaptura.Text = 0
                    tbCaptura.Text = ""
                    LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                    ' The same empty-grid guard applies before the partial row is removed.
                    If dgvCaja.Rows.Count > 0 Then
                        dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                        dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                    End If
                    Call HabilitaBotonesYGrid(True)
                End If
            ElseIf tbProcesoDeCaptura.Text = 3 Then
                '---------------------------------------------------------------------------------------------------------
                'Se presiono la tecla ESC en la captura del precio 
                '---------------------------------------------------------------------------------------------------------
                dgvCaja.Item(6, cNumeroDeRenglon).Value = ""
                ' Esc at the price step blanks columns 6 and 17 and returns to the quantity step
                ' with cCantidad shown. Because column 6 is now blank, a later Esc in state 0
                ' treats this row as incomplete and removes it.
                dgvCaja.Item(17, cNumeroDeRenglon).Value = ""
                AcumulaCantidad(-cCantidad)
                tbProcesoDeCaptura.Text = 2
                tbCaptura.Text = cCantidad
                Call oProcGenerales.SeleccionaElTexto(tbCaptura)
            End If
            ' After any Esc, the price combo is hidden and disabled, and Cancel is enabled.
            ' Register stays enabled only when the last row has column 1 filled; for example,
            ' after the only row is removed the count is 0 and Register is disabled.
            cboPrecio.Visible = False
            cboPrecio.Enabled = False
            btnRegistrar.Enabled = True
            btnCancelar.Enabled = True
            If dgvCaja.Rows.Count > 0 Then
                If dgvCaja.Item(1, dgvCaja.Rows.Count - 1).Value = "" Then btnRegistrar.Enabled = False Else btnRegistrar.Enabled = True
            Else
                btnRegistrar.Enabled = False
            End If

        ElseIf Tecla = 13 Then
            '-----------------------------------------------------------------------------------------------------------------------------
            'USUARIO PRESIONO LA TECLA ENTER
            '-----------------------------------------------------------------------------------------------------------------------------
            If Len(tbCaptura.Text.Trim()) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                'EXISTE EL DATO EN EL TEXTBOX.
                '-----------------------------------------------------------------------------------------------------------------------------
                If tbProcesoDeCaptura.Text = 0 Or tbProcesoDeCaptura.Text = 5 Then
                    'INICIO DE PRODUCTO
                    UltimoProducto = tbCaptura.Text.Trim()
                    ' The trimmed code is kept in UltimoProducto. Register is disabled during
                    ' every Enter step so a sale cannot be registered in the middle of a product;
                    ' only the price step turns it back on.
                    btnRegistrar.Enabled = False
                    Call ProcesaLaCapturaDelProducto(tbCaptura.Text.Trim())
                ElseIf tbProcesoDeCaptura.Text = 1 Then
                    'DESCRIPCION
                    btnRegistrar.Enabled = False
                    ' The description text is passed untrimmed.
                    Call ProcesaLaCapturaDeLaDescripcion(tbCaptura.Text)
                ElseIf tbProcesoDeCaptura.Text = 2 Then
                    'CANTIDAD
                    btnRegistrar.Enabled = False
                    ' When a scale is used, the timer is stopped and the box is made editable
                    ' again before the typed or read value is used.
                    If pUsarBascula Then
                        timer.Stop() : tbCaptura.ReadOnly = False
                        If serialPort.IsOpen Then serialPort.Close()
                    End If
                    ' The unit suffixes OZ, LB and KG are stripped before the number check. For
                    ' example, "1.250KG" becomes "1.250" and is processed. Text such as "ABC" is
                    ' replaced with "1.000" and the state stays at 2, so a second Enter processes
                    ' 1.000.
                    If IsNumeric(Replace(Replace(Replace(tbCaptura.Text, "OZ", ""), "LB", ""), "KG", "")) Then
                        Call ProcesaLaCapturaDeLaCantidad(Replace(Replace(Replace(tbCaptura.Text, "OZ", ""), "LB", ""), "KG", ""))
                    Else
                        tbCaptura.Text = "1.000"
                    End If
                ElseIf tbProcesoDeCaptura.Text = 3 Then
                    'PRECIO
                    btnRegistrar.Enabled = False
                    ' Register is turned back on once the price routine returns.
                    Call ProcesaLaCapturaDelPrecio()
                    btnRegistrar.Enabled = True
                End If
            Else
                ' Enter on an empty box in state 0 runs the register routine for the whole sale
                ' and then re-enables the button. In the other states it only shows which value is
                ' missing, and the state stays the same.
                If tbProcesoDeCaptura.Text = 0 Then
                    Call btnRegistrarClick()
                    btnRegistrar.Enabled = True
                ElseIf tbProcesoDeCaptura.Text = 5 Then
                    MsgBox("Debe especificar el codigo del producto", MsgBoxStyle.Exclamation, "CODIGO DEL PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 1 Then
                    MsgBox("Debe especificar la descripcion del producto", MsgBoxStyle.Exclamation, "DESCRIPCION DEL PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 2 Then
                    MsgBox("Debe especificar la cantidad de producto", MsgBoxStyle.Exclamation, "CANTIDAD DE PRODUCTO")
                ElseIf tbProcesoDeCaptura.Text = 3 Then
                    MsgBox("Debe especificar el precio por unidad del producto", MsgBoxStyle.Exclamation, "PRECIO POR UNIDAD DEL PRODUCTO")
                End If
            End If
        Else
            ' Keys other than Enter and Esc are filtered by state. State 1 has an empty branch, so
            ' any character is allowed in the description.
            If tbProcesoDeCaptura.Text = 0 Then
                '------------------------------------------------------------------------------------------------------------------------
                'CAPTURA DE LA CLAVE DEL PRODUCTO
                '------------------------------------------------------------------------------------------------------------------------
                NumericoOLetras = oProcGenerales.SoloLetrasYNumeros(Tecla, False, True, True, False)
                ' The key is refused whenever the filter returns a different code from the one
                ' pressed.
                If Tecla <> NumericoOLetras Then
                    e.Handled = True
                End If
            ElseIf tbProcesoDeCaptura.Text = 1 Then

            ElseIf tbProcesoDeCaptura.Text = 2 Then
                ' When fractions are allowed, backspace (8) always passes. A dot (46) is refused
                ' once the text already holds one, and other keys go through SoloNumeros with
                ' True. For example, after "1.5" a second dot is dropped.
                If cPermiteFracciones Then
                    If Tecla <> 8 Then
                        If Tecla = 46 Then
                            ' Dots are counted over the whole text, selected or not. So if "1.5"
                            ' is fully selected, typing a dot is still refused.
                            If tbCaptura.Text.Trim().Count(Function(x) x = ".") > 0 Then
                                e.Handled = True
                            Else
                                If Tecla <> oProcGenerales.SoloNumeros(Tecla, True) Then e.Handled = True
                            End If
                        Else
                            If Tecla <> oProcGenerales.SoloNumeros(Tecla, True) Then e.Handled = True
                        End If
                    End If
                Else
                    ' Without fractions, each key goes through SoloNumeros with False. The price
                    ' step uses SoloNumeros with True in the same way.
                    If Tecla <> oProcGenerales.SoloNumeros(Tecla, False) Then e.Handled = True
                End If
            ElseIf tbProcesoDeCaptura.Text = 3 Then
                '------------------------------------------------------------------------------------------------------------------------
                'CAPTURA DEL PRECIO
                '------------------------------------------------------------------------------------------------------------------------
                If Tecla <> oProcGenerales.SoloNumeros(Tecla, True) Then e.Handled = True
            End If
        End If
        ' Enter and Esc are swallowed after the state logic runs, so neither ever reaches the box
        ' as a typed character.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
End Class
