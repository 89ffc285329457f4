Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic


Partial Public Class ucCaja
    Inherits UserControl

    Private Sub cboPrecio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrecio.KeyPress
        Dim SelCat As Integer = 0
        ' Resultado holds the character code of the pressed key after uppercasing, so the Escape
        ' test further down (code 27) works for whatever key reached the combo box.
        Dim Resultado As Short = Asc(UCase(e.KeyChar))

        Cursor = Cursors.WaitCursor

        ' Keeps only the date part of pFechaDeOperacion, formatted yyyy-MM-dd, and appends the
        ' current clock time HH:mm:ss, so each captured line is stamped with the moment it was
        ' entered rather than the time stored earlier.
        pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")

        ' All row capture, price selection and total recalculation is delegated to
        ' KeyPressEnCboPrecio, which receives the key event, the session values, every grid column
        ' name, the price arrays, the grid itself and all the total boxes; pFechaDeOperacion is
        ' passed in two separate positions.
        KeyPressEnCboPrecio(e, _
                            "O", pBaseDeDatos, pServidor, pMonedaVenta, pTdCSel, pEtiquetaXP, pImpresoraT2, pAlmacenNombre, pFechaDeOperacion, pIdVentaE, pFechaDeOperacion, pAlmacen, SelCat, pCaja, pNombreDeUsuario, cIdDetalle, _
                            cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, _
                            cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, _
                            cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, _
                            cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPorcentajeDeDescuento, cPermitirFracciones, cPermiteFracciones, _
                            cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, chbProcesarManual, _
                            dgvCaja, cNumeroDeRenglon, cNumeroDeRegistro, ElementoCombo, ArrPrecios, tbCotizacionRegistrada, tbOperacion, tbCliente, tbVendedor, tbPorcentajeComision, _
                            tbProcesoDeCaptura, tbCaptura, cboPrecio, tbDescuento, tbImpuestos, tbTotal, tbSubTotal, tbPuntosPorVenta, tbTotalEnPuntos, tbDescuentoMN, _
                            tbImpuestosMN, tbTotalMN, tbSubTotalMN, tbPuntosPorVentaMN, tbTotalEnPuntosMN)


        ' tbIdVentaE is refreshed from pIdVentaE right after the capture routine, so any sale id
        ' assigned while the line was captured shows on screen.
        tbIdVentaE.Text = pIdVentaE
        ' Columns are resized after each capture so newly added values are not truncated.
        dgvCaja.AutoResizeColumns()

        ' Registrar is enabled only while the grid holds at least one row, the same rule
        ' dgvCaja_RowsRemoved applies when the last row goes.
        If dgvCaja.Rows.Count > 0 Then
            btnRegistrar.Enabled = True
        Else
            btnRegistrar.Enabled = False
        End If

        ' Escape sends focus back to tbCaptura so the cashier can start the next product without
        ' touching the mouse.
        If Resultado = 27 Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If

        ' Marking Enter and Escape as handled stops the combo box from doing its own default
        ' processing of those keys after the capture routine has already acted on them.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The scale's serial port is closed whenever the capture box loses focus, so a port opened for
    ''' weighing does not stay open once the cashier moves elsewhere.
    ''' </summary>
    Private Sub tbCaptura_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCaptura.Leave
        If serialPort.IsOpen Then
            serialPort.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs once when the control loads: hides the change panel, reads stored preferences with
    ''' GetSetting under the "AVI7" key, chooses how the sale currency is shown and checks that the
    ''' configured scale port exists.
    ''' </summary>
    Private Sub ucCaja_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.pnlCambioAEntregar.Visible = False

        Dim MonNac As Boolean = True

        Dim oValor As Object = Nothing

        ' GetSetting returns text that is converted into Boolean fields here. If any read or
        ' conversion throws, the empty Catch leaves MonNac at True and oValor at Nothing, and the
        ' keyboard checkbox is not synchronised.
        Try
            pEtiquetaXP = GetSetting("AVI7", "CAJ", "EPP", False)
            ' The default of 1 converts to True, so national currency is assumed when nothing is
            ' stored.
            MonNac = GetSetting("AVI7", "COT", "MonNac", 1)
            oValor = GetSetting("AVI7", "COT", "Moneda", "MXN")

            pTecladoEnPantalla = GetSetting("AVI7", "COT", "TEP", False)

            chbTecladoEnPantalla.Checked = pTecladoEnPantalla

        Catch ex As Exception

        End Try

        ' This sits outside the Try, so it always runs, even when reading the settings failed.
        chbEtiquetaPorProducto.Checked = pEtiquetaXP

        ' With national currency, the fixed text box replaces the currency combo and the combo's
        ' selection is cleared. Otherwise the combo is shown and preselected with the stored code,
        ' which defaults to "MXN".
        If MonNac Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            cmbMoneda.SelectedValue = oValor
        End If

        If pUsarBascula Then
            ' The configured port name is trimmed and compared against the serial ports present on
            ' the machine. A missing port gets a warning, the port is closed if it is open, and
            ' the capture box turns orange-red as a lasting visual cue.
            If Not SerialPort.GetPortNames().Contains(pPuerto.ToString.Trim) Then
                MessageBox.Show("El puerto " & pPuerto.ToString.Trim & " no está disponible.")
                If serialPort.IsOpen Then
                    serialPort.Close()
                End If
                tbCaptura.BackColor = Color.OrangeRed
                tbCaptura.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared LostFocus handler for four fields: it repaints the field white and, for customer and
    ''' salesperson, loads their details from the database. tbListaDePrecios and
    ''' tbCotizacionRegistrada only get the repaint.
    ''' </summary>
    Private Sub CamposNumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbListaDePrecios.LostFocus, _
                                                                                                       tbCotizacionRegistrada.LostFocus, _
                                                                                                       tbVendedor.LostFocus, _
                                                                                                       tbCliente.LostFocus

        Dim RFCDeFactura As String
        Dim Razonsocial As String

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)

        ' sender.name is resolved late-bound, and the Select picks the branch by the control's
        ' name.
        Select Case sender.name
            Case "tbCliente"
                ' The lookup runs only for numeric ids greater than zero; Text > 0 relies on
                ' implicit string-to-number conversion. Blank, text or zero ids are ignored.
                If IsNumeric(tbCliente.Text.Trim) Then
                    If tbCliente.Text > 0 Then
                        RFCDeFactura = ""
                        Razonsocial = ""
                        ' ClienteCargado stops the customer from being queried again on every
                        ' focus loss once it has been loaded; the same flag is passed to
                        ' TextChangedEntbCliente when the id changes.
                        If Not ClienteCargado Then
                            ' On success the company name in Razonsocial becomes the tooltip of
                            ' the name box, shown with the 8000 duration. On failure the tooltip
                            ' is emptied with 5000, and the id and name are handed to
                            ' LimpiarInformacionDelCliente.
                            If BuscarInformacionDelCliente(pBaseDeDatos, pServidor, tbCliente.Text, pFechaDeOperacion, RFCCliente, pManejaSistemaDePuntos, LimiteDeCredito, Disponible, lblAlarmaR.Text, PersonaFoM, usoCFDIxCliente, FacturarModoPrueba, Addenda, ClaveRegimenFiscal, RegimenFiscal, tbClienteNombre.Text, tbListaDePrecios.Text, RFCDeFactura, Razonsocial, tbPuntosAcumulados.Text, tbPuntosPorVenta.Text) Then
                                AsignaToolTipAControl(tbClienteNombre, Razonsocial, ttCaja, 8000)
                            Else
                                AsignaToolTipAControl(tbClienteNombre, "", ttCaja, 5000)
                                LimpiarInformacionDelCliente(tbCliente.Text, tbClienteNombre.Text)
                            End If
                        End If
                    End If
                End If

            ' The salesperson branch has no loaded flag, so every focus loss with a valid id
            ' queries the database again.
            Case "tbVendedor"
                If IsNumeric(tbVendedor.Text.Trim) Then
                    If tbVendedor.Text > 0 Then
                        If BuscarInformacionDelVendedor(pBaseDeDatos, pServidor, tbVendedor.Text, tbVendedorNombre.Text, "") Then
                            AsignaToolTipAControl(tbVendedorNombre, tbVendedorNombre.Text, ttCaja, 8000)
                        Else
                            AsignaToolTipAControl(tbVendedorNombre, "", ttCaja, 5000)
                            LimpiarInformacionDelVendedor(tbVendedor.Text, tbPorcentajeComision.Text, tbVendedorNombre.Text)
                        End If
                    End If
                End If

        End Select
        Me.BeginInvoke(New Action(Sub()
                                  End Sub))

    End Sub

    ''' <summary>
    ''' The keyboard check is queued with BeginInvoke so it runs after focus has actually moved. If
    ''' the cashier tapped a key on the on-screen alphanumeric keyboard, that keyboard keeps focus
    ''' and stays visible; otherwise it is hidden and disabled.
    ''' </summary>
    Private Sub tbCaptura_LostFocus(sender As Object, e As EventArgs) Handles tbCaptura.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)
        Me.BeginInvoke(New Action(Sub()
                                      If UcTecladoAlfanumerico1.ContainsFocus = False Then
                                          UcTecladoAlfanumerico1.Visible = False
                                          UcTecladoAlfanumerico1.Enabled = False
                                      End If
                                  End Sub))

    End Sub


    ''' <summary>
    ''' Same deferred check as tbCaptura_LostFocus, applied to tbODC.
    ''' </summary>
    Private Sub tbODC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbODC.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, pTecladoEnPantalla)
        Me.BeginInvoke(New Action(Sub()
                                      If UcTecladoAlfanumerico1.ContainsFocus = False Then
                                          UcTecladoAlfanumerico1.Visible = False
                                          UcTecladoAlfanumerico1.Enabled = False
                                      End If
                                  End Sub))
    End Sub

    ''' <summary>
    ''' The price combo pairs with the on-screen Enter key rather than a full keyboard, so only that
    ''' control is hidden when focus leaves it for somewhere else.
    ''' </summary>
    Private Sub cboPrecio_LostFocus(sender As Object, e As EventArgs) Handles cboPrecio.LostFocus
        Me.BeginInvoke(New Action(Sub()
                                      If UcTeclaEnter1.ContainsFocus = False Then
                                          UcTeclaEnter1.Visible = False
                                          UcTeclaEnter1.Enabled = False
                                      End If
                                  End Sub))

    End Sub

    Private Sub dgvCaja_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvCaja.RowsAdded
        ' The row count is shown with group separators in the current culture, for example 1234
        ' rows display as "1,234".
        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")

        ' Math.Abs of the row count is non-zero once rows exist, so CBool gives True and the
        ' currency panel is disabled. The sale currency cannot change after the first line is
        ' captured.
        pnlMoneda.Enabled = Not CBool(Math.Abs(dgvCaja.Rows.Count))

        btnDescuento.Enabled = True
        ' Foreign-currency totals are shown only when the sale currency differs from the national
        ' one.
        If pMonedaVenta = pMonedaNacional Then
            MostrarTotalesME(False)
        Else
            MostrarTotalesME(True)
        End If


    End Sub

    ''' <summary>
    ''' Only when the last row is removed are Registrar, the currency panel and discount reset. Here
    ''' Not CBool(0) is True, so the currency panel is re-enabled.
    ''' </summary>
    Private Sub dgvCaja_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvCaja.RowsRemoved
        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")
        If dgvCaja.Rows.Count = 0 Then
            btnRegistrar.Enabled = False

            pnlMoneda.Enabled = Not CBool(Math.Abs(dgvCaja.Rows.Count))

            btnDescuento.Enabled = False
        End If
    End Sub

    Private Sub cboPrecio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrecio.SelectedIndexChanged
        ' The selected price index is remembered in ElementoCombo, which is later passed to
        ' KeyPressEnCboPrecio.
        ElementoCombo = cboPrecio.SelectedIndex
    End Sub

    ''' <summary>
    ''' tbProcesoDeCaptura carries the current capture step as text. With the on-screen keyboard
    ''' enabled, steps "0" and "1" show the alphanumeric keyboard, steps "2" and "3" show the
    ''' numeric one, and the Enter key is hidden. Any other step leaves the keyboards unchanged.
    ''' </summary>
    Private Sub tbProcesoDeCaptura_TextChanged(sender As Object, e As EventArgs) Handles tbProcesoDeCaptura.TextChanged
        Cursor = Cursors.WaitCursor

        TextChangedEntbProcesoDeCaptura(tbProcesoDeCaptura, lblCaptura, dgvCaja)

        If pTecladoEnPantalla Then
            Select Case tbProcesoDeCaptura.Text
                Case CStr(0)

                    UcTecladoAlfanumerico1.CampoDestino = tbCaptura
                    ' The point (0, Height) is tbCaptura's bottom-left corner in its own
                    ' coordinates. Converting it to screen and then to this control's coordinates
                    ' puts the keyboard directly below the box, whatever containers it sits in. A
                    ' 24-pixel-high box at (100,50) places the keyboard at (100,74).
                    Dim posicionTextBox As New Point(0, tbCaptura.Height)
                    ' Obtén la posición del TextBox en el control padre
                    Dim posicionPadre As Point = PointToClient(tbCaptura.PointToScreen(posicionTextBox))
                    ' Establece la posición deseada del UserControl en el control padre
                    UcTecladoAlfanumerico1.Location = posicionPadre

                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True

                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False

                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False

                Case CStr(1)

                    ' Step 1 is handled exactly like step 0.
                    UcTecladoAlfanumerico1.CampoDestino = tbCaptura
                    Dim posicionTextBox2 As New Point(0, tbCaptura.Height)
                    ' Obtén la posición del TextBox en el control padre
                    Dim posicionPadre2 As Point = PointToClient(tbCaptura.PointToScreen(posicionTextBox2))
                    ' Establece la posición deseada del UserControl en el control padre
                    UcTecladoAlfanumerico1.Location = posicionPadre2

                    UcTecladoAlfanumerico1.Visible = True
                    UcTecladoAlfanumerico1.Enabled = True

                    UcTecladoNumerico1.Visible = False
                    UcTecladoNumerico1.Enabled = False

                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False

                Case CStr(2)

                    UcTecladoNumerico1.CampoDestino = tbCaptura
                    Dim posicionTextBox As New Point(0, tbCaptura.Height)
                    ' Obtén la posición del TextBox en el control padre
                    Dim posicionPadre As Point = PointToClient(tbCaptura.PointToScreen(posicionTextBox))
                    ' Establece la posición deseada del UserControl en el control padre
                    UcTecladoNumerico1.Location = posicionPadre

                    UcTecladoAlfanumerico1.Visible = False
                    UcTecladoAlfanumerico1.Enabled = False

                    UcTecladoNumerico1.Visible = True
                    UcTecladoNumerico1.Enabled = True

                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False

                Case CStr(3)
                    ' Step 3 is handled exactly like step 2.
                    UcTecladoNumerico1.CampoDestino = tbCaptura
                    Dim posicionTextBox As New Point(0, tbCaptura.Height)
                    ' Obtén la posición del TextBox en el control padre
                    Dim posicionPadre As Point = PointToClient(tbCaptura.PointToScreen(posicionTextBox))
                    ' Establece la posición deseada del UserControl en el control padre
                    UcTecladoNumerico1.Location = posicionPadre

                    UcTecladoAlfanumerico1.Visible = False
                    UcTecladoAlfanumerico1.Enabled = False

                    UcTecladoNumerico1.Visible = True
                    UcTecladoNumerico1.Enabled = True

                    UcTeclaEnter1.Visible = False
                    UcTeclaEnter1.Enabled = False

            End Select
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A change to either the money total or the points total runs the same routine, which also
    ''' receives btnCancelar.
    ''' </summary>
    Private Sub tbTotal_TextChanged(sender As Object, e As EventArgs) Handles tbTotal.TextChanged, tbTotalEnPuntos.TextChanged
        Cursor = Cursors.WaitCursor
        TextChangedEntbTotal(tbTotal, tbTotalEnPuntos, btnCancelar)
        Cursor = Cursors.Default
    End Sub

    Private Sub tbClienteNombre_TextChanged(sender As Object, e As EventArgs) Handles tbClienteNombre.TextChanged
        Cursor = Cursors.WaitCursor
        TextChangedEntbClienteNombre(tbClienteNombre, lblAlarmaR)
        Cursor = Cursors.Default
    End Sub

    Private Sub tbVendedor_TextChanged(sender As Object, e As EventArgs) Handles tbVendedor.TextChanged
        Cursor = Cursors.WaitCursor
        TextChangedEntbVendedor(tbVendedor, tbVendedorNombre, tbPorcentajeComision)
        Cursor = Cursors.Default
    End Sub

    Private Sub tbCliente_TextChanged(sender As Object, e As EventArgs) Handles tbCliente.TextChanged
        Cursor = Cursors.WaitCursor
        Dim tbValor As Double = 0

        ' A numeric id is rounded to a whole number, so "12.4" becomes 12. A value too large for
        ' Integer is kept as a Double, so it still counts as non-zero.
        If IsNumeric(tbCliente.Text) Then
            tbValor = Math.Round(CDbl(tbCliente.Text))

        End If

        ' EnviarMensajeRF is 1 only when the id converts to a non-zero number; blank or
        ' non-numeric text counts as 0.
        If tbValor = 0 Then
            EnviarMensajeRF = 0 'no mandamos mensaje de recupera, no queremos.
        Else
            EnviarMensajeRF = 1 'poner en uno para poder actualizar el mensaje de recupera factura.
        End If

        TextChangedEntbCliente(tbCliente, tbClienteNombre, ClienteCargado)
        Cursor = Cursors.Default
    End Sub

    Private Sub tbPuntosAcumulados_TextChanged(sender As Object, e As EventArgs) Handles tbPuntosPorVenta.TextChanged, tbPuntosAcumulados.TextChanged
        Cursor = Cursors.WaitCursor
        ' A change in either points box triggers the same recalculation of tbTotalEnPuntos.
        TextChangedEntbPuntosAcumulados(tbPuntosAcumulados, tbPuntosPorVenta, tbTotalEnPuntos)
        Cursor = Cursors.Default
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        ' Every tick sends "0P" to the scale port, and DoEvents lets the screen handle pending
        ' messages in between. The port must be open whenever the timer is running, since
        ' SerialPort.Write throws on a closed port.
        serialPort.Write("0P")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sends the raw control string straight to the named printer, bypassing normal document
    ''' rendering. The name is first checked with PrinterSettings.IsValid, and an unknown printer
    ''' only gets an information message, with nothing sent.
    ''' </summary>
    Private Sub AbreCajonDeDinero(ByVal NombreImpresora As String)
        ' Abre cajon de dinero
        Dim mCadText As String = Chr(27) + "p" + Chr(48) + Chr(64) + Chr(64)

        Dim NomImpresora As String = NombreImpresora

        Dim prtSettings As New Printing.PrinterSettings With {.PrinterName = NomImpresora}

        If prtSettings.IsValid Then
            RawPrinter.PrintRaw(NomImpresora, mCadText)
        Else
            MsgBox("La asignacion de impresora no es correcta. Revise las impresoras asignadas para esta caja.", MsgBoxStyle.Information, "ASIGNACION DE IMPRESORA INCORRECTA")
            Return
        End If
    End Sub

    ''' <summary>
    ''' The reader is expected to hold a "Resultado" column. "NOK" raises a critical message, while
    ''' any other value or an empty reader passes silently.
    ''' </summary>
    Private Sub ActualizaUsoCFDIxCliente(ByVal Cliente As Integer, ByVal UsoCFDI As String)
        Dim Resultado As OleDbDataReader = Nothing

        Resultado = oMantClientes.ActualizaUsoCFDIxCliente(pBaseDeDatos, pServidor, Cliente, UsoCFDI)

        If Resultado.HasRows Then
            Resultado.Read()

            If Resultado("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al actualizar el uso del CFDI en la base de datos. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR USO DEL CFDI EN LA BASE DE DATOS")
            End If
        End If

        Resultado.Close()
    End Sub

    ''' <summary>
    ''' Re-records the customer typed in tbCliente through RegrabarClienteDeCotizacion. IdCotizacion
    ''' stays 0 for every call, and only numeric ids above zero reach the database.
    ''' </summary>
    Private Sub ActualizarInformacionDelCliente(Optional VentaACredito As Boolean = False, Optional ImporteDeAnticipo As Decimal = 0, Optional NumeroDePagos As Integer = 0)
        Dim IdCotizacion As Integer = 0
        Dim Resultado As OleDbDataReader = Nothing

        If IsNumeric(tbCliente.Text) Then
            If tbCliente.Text > 0 Then

                Resultado = oMantCotizaciones.RegrabarClienteDeCotizacion(pBaseDeDatos, pServidor, IdCotizacion, tbCliente.Text)

                If Resultado.HasRows Then
                    Resultado.Read()
                    ' On "NOK" the user is alerted and the method returns at once.
                    If Resultado("Resultado") = "NOK" Then
                        MsgBox("Ha ocurrido un error al actualizar la informacion del cliente en la venta. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR CLIENTE")
                        Resultado.Close()
                        Return
                    End If
                End If

                Resultado.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps a running item count for the current note in tbArticulos. Non-numeric text counts as
    ''' 0, the new quantity is added and the result is shown with three decimals, so "1,234.500"
    ''' plus 2 becomes "1,236.500".
    ''' </summary>
    Private Sub AcumulaCantidad(ByVal Cantidad As Decimal)
        Dim oCantidad As Decimal

        oCantidad = 0
        If IsNumeric(tbArticulos.Text) Then
            oCantidad = tbArticulos.Text
        End If

        'Acumula la cantidad de productos que se venden en la misma nota.
        oCantidad = oCantidad + Cantidad
        tbArticulos.Text = Format(oCantidad, "###,###,###,##0.000")
    End Sub

    ''' <summary>
    ''' Deletes one detail line, IdDetalle, from the current sale pIdVentaE. A "NOK" result from the
    ''' database raises a critical message.
    ''' </summary>
    Private Sub BorrarRegistroDeProductos(ByVal IdDetalle As Integer)
        Dim Resultado As OleDbDataReader = Nothing


        Resultado = oMantOpCaja.BorrarVentaDetalle(pBaseDeDatos, pServidor, pIdVentaE, IdDetalle)

        If Resultado.HasRows Then
            Resultado.Read()

            If Resultado("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el registro original del producto en la base de datos. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO DETALLE DE BASE DE DATOS")
            End If
        End If

        Resultado.Close()
    End Sub

End Class
