Imports clsProcGenerales.clsProcGenerales
Imports clsCapturaDePago
Imports clsCapturaDePago.clsCapturaDePagos
Imports clsDesgloseDelIVA.clsDesgloseDeIVA

Partial Public Class ucCajaAbonos
    Inherits System.Windows.Forms.UserControl

    Const ga_Interes As Integer = 10
    Const ga_InteresMN As Integer = 11
    Const ga_InteresMoratorio As Integer = 12
    Const ga_InteresMoratorioMN As Integer = 13
    Const ga_GastosCobranza As Integer = 14
    Const ga_GastosCobranzaMN As Integer = 15
    Const ga_BonificacionIMN As Integer = 17
    Const ga_BonificacionIM As Integer = 18
    Const ga_BonificacionIMMN As Integer = 19
    Const ga_BonificacionGC As Integer = 20
    Const ga_BonificacionGCMN As Integer = 21
    Const ga_VersionFactura As Integer = 24

    ''' <summary>
    ''' Opens the amount dialog with the combined debt, then marks rows from the top of dgvAbonos
    ''' for as long as the running sum of their balances still fits within the amount the cashier
    ''' entered. The walk uses the MN balance column when the chosen currency is the national one,
    ''' and the Saldo column otherwise.
    ''' </summary>
    Private Sub btnPagoAutomatico_Click(sender As System.Object, e As System.EventArgs) Handles btnPagoAutomatico.Click
        Dim NuevoImportePago As Decimal = 0, NuevoImportePagoMN As Decimal = 0
        Dim pPagoVencido, pPagoVencidoMN, pTotAdeudo, pTotAdeudoMN As Decimal, TotAde As Decimal, TotAdeMN As Decimal
        pPagoVencido = 0 : pPagoVencidoMN = 0 : pTotAdeudo = 0 : pTotAdeudoMN = 0
        TotAde = 0 : TotAdeMN = 0

        ' Any box that is blank or not numeric counts as zero. Otherwise the text is converted
        ' implicitly to Decimal.
        If IsNumeric(tbSaldoPorVencer.Text) Then pPagoVencido = tbSaldoPorVencer.Text
        If IsNumeric(tbTotalAdeudo.Text) Then pTotAdeudo = tbTotalAdeudo.Text
        If IsNumeric(tbSaldoPorVencerMN.Text) Then pPagoVencidoMN = tbSaldoPorVencerMN.Text
        If IsNumeric(tbTotalAdeudoMN.Text) Then pTotAdeudoMN = tbTotalAdeudoMN.Text

        TotAde = pPagoVencido + pTotAdeudo
        TotAdeMN = pPagoVencidoMN + pTotAdeudoMN

        ' The dialog gets the operation date, the connection settings and both debt totals. It
        ' hands back the chosen currency and the amounts the cashier typed.
        Dim oImporteDePago As New frmImporteDePago
        With oImporteDePago

            .FechaDeOperacion = pFechaDeOperacion
            .Servidor = pServidor : .BaseDeDatos = pBaseDeDatos : .MonedaNacional = pMonedaNacional
            .AdeudoTotal = TotAde : .AdeudoTotalMN = TotAdeMN

            .ShowDialog()

            ' Only a dialog closed with "A" changes the grid or the buttons. Any other exit only
            ' disposes the dialog.
            If .tbSalir.Text = "A" Then 'Aceptado
                Dim vTipoCambio, Moneda As String, vCambio As Decimal

                Moneda = .MonedaSeleccionada : vTipoCambio = .TipoCambioSeleccionado
                ' From here on, the payment type is the selective one, not the overdue one, so
                ' later steps treat the marked rows as a hand-picked set.
                pTipoDePago = 3 'Pago Selectivo

                NuevoImportePago = .tbImporteDelPago.Text : NuevoImportePagoMN = .tbImporteDelPagoMN.Text
                Dim ImportePago As Decimal = 0, ImportePagoMN As Decimal = 0, AdeudoPorVencer As Decimal = 0
                ImportePago = 0 : ImportePagoMN = 0 : AdeudoPorVencer = 0

                'Verificar si se selecciono pago en Moneda Nacional
                If Moneda = pMonedaNacional Then
                    If NuevoImportePagoMN > 0 Then
                        For Each Renglon As DataGridViewRow In dgvAbonos.Rows
                            ' Rows are taken in grid order, and the loop stops at the first row
                            ' that does not fit. A smaller balance further down is never marked.
                            ' Example: an amount of 1,500 with balances 600, 700 and 300 marks the
                            ' first two (1,300), because 1,300 + 300 = 1,600 exceeds 1,500.
                            If ImportePagoMN <= NuevoImportePagoMN Then
                                ' The candidate total is formatted to two decimals and parsed back
                                ' before the comparison. This rounds it to cents, so a sub-cent
                                ' remainder cannot push an exactly fitting row over the amount.
                                If CDec(Format(ImportePagoMN + Renglon.Cells(ga_SaldoMN).Value, "###,###,###,##0.00")) <= NuevoImportePagoMN Then
                                    Renglon.Cells(ga_Seleccionado).Value = "S"
                                    Renglon.DefaultCellStyle.BackColor = Color.LightGreen
                                    ImportePagoMN = ImportePagoMN + Renglon.Cells(ga_SaldoMN).Value
                                Else : Exit For
                                End If
                            Else : Exit For
                            End If
                        Next
                    End If

                    ' The totals boxes are written only when at least one row was marked. Writing
                    ' them fires the TextChanged handler, which enables Register.
                    If ImportePagoMN > 0 Then
                        tbTotalAPagar.Text = Format(ImportePago, "###,###,###,##0.00##")
                        tbTotalAPagarMN.Text = Format(ImportePagoMN, "###,###,###,##0.00##")
                    End If

                Else 'Si es pago en Moneda Extranjera (USD dolares)

                    If NuevoImportePago > 0 Then

                        For Each oRenglon As DataGridViewRow In dgvAbonos.Rows

                            If ImportePago <= NuevoImportePago Then
                                ' As in the national branch, the candidate total is rounded to
                                ' cents before the comparison.
                                If CDec(Format(ImportePago + oRenglon.Cells(ga_Saldo).Value, "###,###,###,##0.00")) <= NuevoImportePago Then
                                    oRenglon.Cells(ga_Seleccionado).Value = "S"
                                    oRenglon.DefaultCellStyle.BackColor = Color.LightGreen
                                    ImportePago = ImportePago + oRenglon.Cells(ga_Saldo).Value
                                Else : Exit For
                                End If
                            Else : Exit For
                            End If

                        Next

                    End If

                    If ImportePago > 0 Then
                        tbTotalAPagar.Text = Format(ImportePago, "###,###,###,##0.00##")
                        tbTotalAPagarMN.Text = Format(ImportePagoMN, "###,###,###,##0.00##")
                    End If

                End If

                ' These controls stay disabled once a payment is chosen, so a second selection
                ' cannot be layered on top. btnCancelaPagoClick is what enables them again.
                btnPagoTotalVencido.Enabled = False : chbPagoSelectivo.Enabled = False : btnPagoAutomatico.Enabled = False
            End If
            .Dispose() : oImporteDePago = Nothing
        End With

    End Sub

    ''' <summary>
    ''' Starts an overdue payment only when the overdue balance box holds a positive number. The
    ''' marking itself happens in btnPagoTotalVencidoClick.
    ''' </summary>
    Private Sub btnPagoTotalVencido_Click(sender As System.Object, e As System.EventArgs) Handles btnPagoTotalVencido.Click
        Dim pSaldoVencido As Decimal = 0

        If IsNumeric(tbSaldoVencido.Text) Then
            pSaldoVencido = tbSaldoVencido.Text
        End If
        If pSaldoVencido > 0 Then
            ' The payment type is set before btnPagoTotalVencidoClick runs. The selection buttons
            ' are then locked, as in automatic payment.
            pTipoDePago = TipoDePago.PagoVencido : btnPagoTotalVencidoClick() : btnPagoTotalVencido.Enabled = False : chbPagoSelectivo.Enabled = False
            btnPagoAutomatico.Enabled = False
        Else
            MsgBox("No hay saldo vencido para procesar. Verifique.", vbInformation, "NO HAY SALDO VENCIDO")
        End If
    End Sub

    ''' <summary>
    ''' Copies every row marked "S" into a table shaped by DefinirTablaAbonos. It then hands that
    ''' table to btnRegistrarClick only if all marked rows share one currency.
    ''' </summary>
    Private Sub btnRegistrar_Click(sender As System.Object, e As System.EventArgs) Handles btnRegistrar.Click
        ' Stays Nothing until RegistrosIgualMoneda fills it by reference with the currency of the
        ' first marked row.
        Dim pMonedaVenta = Nothing
        Dim oTablaGrVentas As New DataTable

        '--- Defino la tabla de grVentas (DataGrid)
        DefinirTablaAbonos(oTablaGrVentas)

        For Each vRenglon As DataGridViewRow In dgvAbonos.Rows
            If vRenglon.Cells(ga_Seleccionado).Value = "S" Then
                Dim vrDs As DataRow
                vrDs = oTablaGrVentas.NewRow

                ' Cells are read by position. Each indexed column here must exist in the table, or
                ' the DataRow indexer throws.
                vrDs("IdVentaE") = vRenglon.Cells(0).Value
                vrDs("IdAbonoE") = vRenglon.Cells(1).Value
                vrDs("FechaDeCobro") = vRenglon.Cells(2).Value
                vrDs("TotalACobrar") = vRenglon.Cells(3).Value
                vrDs("TotalACobrarMN") = vRenglon.Cells(4).Value
                vrDs("Moneda") = vRenglon.Cells(5).Value
                vrDs("TipoCambio") = vRenglon.Cells(6).Value
                vrDs("DiasVencidos") = vRenglon.Cells(7).Value
                vrDs("Abono") = vRenglon.Cells(8).Value
                vrDs("AbonoMN") = vRenglon.Cells(9).Value
                vrDs("Interes") = vRenglon.Cells(ga_Interes).Value
                vrDs("InteresMN") = vRenglon.Cells(ga_InteresMN).Value
                vrDs("InteresMoratorio") = vRenglon.Cells(ga_InteresMoratorio).Value
                vrDs("InteresMoratorioMN") = vRenglon.Cells(ga_InteresMoratorioMN).Value
                vrDs("GastosCobranza") = vRenglon.Cells(ga_GastosCobranza).Value
                vrDs("GastosCobranzaMN") = vRenglon.Cells(ga_GastosCobranzaMN).Value
                vrDs("BonificacionI") = vRenglon.Cells(16).Value
                vrDs("BonificacionIMN") = vRenglon.Cells(ga_BonificacionIMN).Value
                vrDs("BonificacionIM") = vRenglon.Cells(ga_BonificacionIM).Value
                vrDs("BonificacionIMMN") = vRenglon.Cells(ga_BonificacionIMMN).Value
                vrDs("BonificacionGC") = vRenglon.Cells(ga_BonificacionGC).Value
                vrDs("BonificacionGCMN") = vRenglon.Cells(ga_BonificacionGCMN).Value
                vrDs("Saldo") = vRenglon.Cells(ga_Saldo).Value
                vrDs("SaldoMN") = vRenglon.Cells(ga_SaldoMN).Value
                vrDs("VersionFactura") = vRenglon.Cells(ga_VersionFactura).Value

                oTablaGrVentas.Rows.Add(vrDs)
            End If
        Next

        '----- VERIFICAR QUE LOS REGISTROS A PAGAR SEAN DEL MISMO TIPO DE MONEDA

        If RegistrosIgualMoneda(pMonedaVenta) Then
            btnRegistrarClick(oTablaGrVentas, pMonedaVenta)
        Else
            MsgBox("Seleccione solo registros del mismo tipo de moneda.", vbInformation, "MONEDAS DIFERENTES")
        End If
    End Sub

    ''' <summary>
    ''' Reads the currency mode from the per-user VB settings store. The defaults are national
    ''' currency with no saved currency.
    ''' </summary>
    Private Sub ucCajaAbonos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim pMonNac As Boolean = True, pMoneda = Nothing

        Try
            ' Any failure while reading the settings is swallowed, so the defaults set in the
            ' declarations remain in force.
            pMonNac = GetSetting("AVI7", "COT", "MonNac", 1)
            pMoneda = GetSetting("AVI7", "COT", "Moneda", "")
        Catch ex As Exception

        End Try

        ' In national mode, only the fixed national currency box is shown and the combo is
        ' cleared. Otherwise, the combo is shown and preselects the saved currency value.
        If pMonNac Then
            tbMonedaNacional.Visible = True : cmbMoneda.Visible = False : cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False : cmbMoneda.Visible = True : cmbMoneda.SelectedValue = pMoneda
        End If
    End Sub

    Private Sub tbCliente_GotFocus(sender As Object, e As System.EventArgs) Handles tbCliente.GotFocus
        Try
            ' Highlights the box and selects its text so a new client number replaces the old one.
            ' Errors are ignored because sender is late-bound.
            sender.backcolor = Color.Yellow : sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbCliente_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbCliente.KeyPress
        ' The key is upper-cased and turned into its character code so it can pass through
        ' SoloNumeros.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        ' Enter looks up the client. Text that is not numeric sends client 0 to
        ' BuscarInformacionCliente.
        If KeyAscii = 13 Then
            Dim pCliente As Integer = 0
            If IsNumeric(tbCliente.Text) Then pCliente = tbCliente.Text
            BuscarInformacionCliente(pCliente)
        Else
            ' A zero returned from SoloNumeros means the key is rejected, so it is marked handled
            ' and never reaches the box.
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then e.Handled = True
        End If
        ' Enter and Escape are always marked handled, so the TextBox never processes them itself.
        If (e.KeyChar = ChrW(13)) Or (e.KeyChar = ChrW(27)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbCliente_LostFocus(sender As Object, e As System.EventArgs) Handles tbCliente.LostFocus
        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Puts back the colour of the row being left, then paints the entered row LightSteelBlue. The
    ''' row being left is remembered in pRenglon.
    ''' </summary>
    Private Sub dgvAbonos_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAbonos.RowEnter
        If dgvAbonos.Rows.Count > 0 Then
            ' pRenglon starts at the Integer default of 0, so the first RowEnter restores row 0.
            If pRenglon >= 0 Then
                ' The restored colour depends on the row. A marked row turns yellow. An overdue
                ' row (column 7 above zero) gets the colour stored in its ga_ColorOriginal cell.
                ' Any other row goes back to the grid default.
                If dgvAbonos(ga_Seleccionado, pRenglon).Value = "S" Then
                    dgvAbonos.Rows(pRenglon).DefaultCellStyle.BackColor = System.Drawing.Color.Yellow
                Else
                    If dgvAbonos(7, pRenglon).Value > 0 Then
                        dgvAbonos.Rows(pRenglon).DefaultCellStyle.BackColor = dgvAbonos(ga_ColorOriginal, pRenglon).Value
                    Else
                        dgvAbonos.Rows(pRenglon).DefaultCellStyle.BackColor = Nothing
                    End If
                End If
            End If

            pRenglon = e.RowIndex : dgvAbonos.Rows(pRenglon).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            pColumna = e.ColumnIndex
        End If
    End Sub

    ''' <summary>
    ''' Handles both total boxes. Register is enabled whenever either total is non-zero, and text
    ''' that is not numeric counts as zero.
    ''' </summary>
    Private Sub tbTotalAPagar_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbTotalAPagar.TextChanged, tbTotalAPagarMN.TextChanged
        Dim vTotAPagar As Decimal = 0, vTotAPagarMN As Decimal = 0
        If IsNumeric(tbTotalAPagar.Text) Then vTotAPagar = tbTotalAPagar.Text
        If IsNumeric(tbTotalAPagarMN.Text) Then vTotAPagarMN = tbTotalAPagarMN.Text

        If vTotAPagar = 0 And vTotAPagarMN = 0 Then
            btnRegistrar.Enabled = False
        Else
            btnRegistrar.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs the payment capture with this screen's settings and the marked rows. It returns 1 only
    ''' when capture ends with "NORMAL". A cancelled capture or any other end code returns 0.
    ''' </summary>
    Private Function CapturarElPago(ByRef pAbonosAPagar As DataTable, ByVal MonVen As Object) As Integer
        Dim vResultado As Integer = 0

        oCapturarPago = New clsCapturaDePagos
        With oCapturarPago
            .Servidor = pServidor : .BaseDeDatos = pBaseDeDatos : .Almacen = pAlmacen : .Caja = pCaja : .TipoDeDocumento = "P"
            .DGyCP = pDGyCP : .MonedaNacional = pMonedaNacional : .MonedaVenta = MonVen
            .TipoCambio = pTdCSel
            ' ProgramaOrigen "CA" identifies this caller to clsCapturaDePagos, and the existing
            ' comments tie it to how pending balances are updated.
            .ProgramaOrigen = "CA" '--- Esto es lo que frena la actualizacion de SaldosPorVencer 
            '--- Modifica la forma de trabajo del programa de pagos (oCapturarCobros; oAplicarPago)
            .Cliente = IIf(IsNumeric(tbCliente.Text), tbCliente.Text, 0) : .RFC = Nothing : .Regimen = Nothing
            .IdVentaE = Nothing : .IdPagoE = Nothing : .NombreDeUsuario = pUsuario
            ' The totals are passed as the raw box text and converted implicitly on assignment.
            .AbonosAPagar = pAbonosAPagar : .TotalAPagar = tbTotalAPagar.Text : .TotalAPagarMN = tbTotalAPagarMN.Text
            .CapturarInformacion()

            ' Finalizar is called on every path. The change amount is kept in pCambio only when
            ' capture was not cancelled.
            If .CodigoDeFin = "CANCELADO" Then
                vResultado = 0 : .Finalizar()
            Else
                pCambio = .Cambio

                '--- Salir y regresar al programa que llamo al proceso de pago
                If (.CodigoDeFin = "NORMAL") Then
                    vResultado = 1
                Else
                    ' An end code other than "NORMAL" or "CANCELADO" marks the control's Tag as
                    ' "ERROR" while still returning 0.
                    Me.Tag = "ERROR"
                End If
                .Finalizar()
            End If
        End With
        Return vResultado
    End Function

    ''' <summary>
    ''' Scans the marked rows and compares each row's column 5 with the first marked row's value.
    ''' The first mismatch returns False. With no marked rows, the result is True and MonVen is left
    ''' unchanged.
    ''' </summary>
    Private Function RegistrosIgualMoneda(ByRef MonVen As Object) As Boolean
        RegistrosIgualMoneda = True : Dim PrimerRenglon As Boolean = True
        For Each Renglon As DataGridViewRow In dgvAbonos.Rows
            If Renglon.Cells(ga_Seleccionado).Value = "S" Then
                If PrimerRenglon Then : MonVen = Renglon.Cells(5).Value : PrimerRenglon = False
                Else
                    If Not Renglon.Cells(5).Value = MonVen Then
                        RegistrosIgualMoneda = False : Exit For
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Shows the print choice dialog for a payment ("A"), with client 0 when the client box is not
    ''' numeric. The answer then routes the marked payments to ticket, sales note or invoice
    ''' generation. Answer 0 prints nothing.
    ''' </summary>
    Private Sub SeleccionarImpresion(ByRef pAbonosAPagar As Object)
        Dim pCliente As Object = Nothing

        If IsNumeric(tbCliente.Text) Then
            pCliente = tbCliente.Text
        Else
            pCliente = 0
        End If

        Dim oSeleccionDeImpresion As New frmSeleccionDeImpresion
        With oSeleccionDeImpresion
            With .UcSeleccionDeImpresion1
                .Servidor = pServidor : .BaseDeDatos = pBaseDeDatos : .DGyPC = pDGyCP : .VentaOAbono = "A"
                .Cliente = pCliente
            End With
            .StartPosition = FormStartPosition.CenterParent
            .ShowDialog()
            Select Case .UcSeleccionDeImpresion1.Respuesta
                Case 1 'Tickets
                    GenerarTickets(pAbonosAPagar)
                Case 2 'Nota de Venta
                    GenerarNota(pAbonosAPagar)
                Case 3 'Factura 
                    GenerarFactura(pAbonosAPagar)
                Case 0 'Cancelo
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Checks that each sale's marked instalments form an unbroken run starting at that sale's
    ''' first unpaid row in the grid. A sale's rows share column 0, and consecutive folios in column
    ''' 1 must rise by one.
    ''' </summary>
    Private Function ValidarAbonosSeleccionados() As Boolean

        ValidarAbonosSeleccionados = True

        Dim VentaAnterior As Integer = 0, AbonoAnterior As Integer = 0

        For Each Renglon As DataGridViewRow In dgvAbonos.Rows
            ' Starting a new sale resets AbonoAnterior, so each sale's run is judged on its own. A
            ' sale id of 0 is treated the same as no sale seen yet.
            If VentaAnterior = 0 Then
                VentaAnterior = Renglon.Cells(0).Value
            Else
                If Not Renglon.Cells(0).Value = VentaAnterior Then
                    VentaAnterior = Renglon.Cells(0).Value : AbonoAnterior = 0
                End If
            End If

            If Renglon.Cells(ga_Seleccionado).Value = "S" Then

                ' This is the first marked row of the current sale. It is accepted when it is the
                ' grid's first row or follows a marked row. If the row above is unmarked and
                ' belongs to the same sale, an earlier instalment was skipped and the check fails.
                If AbonoAnterior = 0 Then
                    If Not Renglon.Index > 0 Then 'Si esta en el primer renglon
                        AbonoAnterior = Renglon.Cells(1).Value
                    Else
                        If dgvAbonos(ga_Seleccionado, Renglon.Index - 1).Value = "S" Then

                            AbonoAnterior = Renglon.Cells(1).Value

                        Else

                            If dgvAbonos(0, Renglon.Index - 1).Value = VentaAnterior Then
                                ValidarAbonosSeleccionados = False : Exit For 'Esta mal y debe avisar
                            End If
                            AbonoAnterior = Renglon.Cells(1).Value

                        End If

                    End If
                Else
                    ' This is a later marked row in the same sale. The row above must also be
                    ' marked, and this folio must equal the previous folio plus one. Example: for
                    ' one sale with folios 1, 2 and 3, marking 1 and 2 passes. Marking 1 and 3
                    ' fails, because the row before 3 is unmarked.
                    If Not Renglon.Index > 0 Then 'Si esta en el primer renglon
                        If Renglon.Cells(1).Value = AbonoAnterior + 1 Then 'Si El Folio del Abono sigue al folio del Abono Anterior 
                            AbonoAnterior = Renglon.Cells(1).Value
                        Else
                            ValidarAbonosSeleccionados = False : Exit For 'Esta mal y debe avisar
                        End If
                    Else
                        If dgvAbonos(ga_Seleccionado, Renglon.Index - 1).Value = "S" Then 'Si esta seleccionado el Renglo Anterior 
                            If Renglon.Cells(1).Value = AbonoAnterior + 1 Then 'Si El Folio del Abono sigue al folio del Abono Anterior 
                                AbonoAnterior = Renglon.Cells(1).Value
                            Else
                                ValidarAbonosSeleccionados = False : Exit For 'Esta mal y debe avisar
                            End If
                        Else
                            ValidarAbonosSeleccionados = False : Exit For 'Esta mal y debe avisar
                        End If
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Undoes any selection. Each row gets its colour back and loses its "S" mark, both totals are
    ''' zeroed, the selection buttons are enabled again, and the payment type returns to Nada.
    ''' </summary>
    Private Sub btnCancelaPagoClick()
        '--- Cancelar Pago Vencido
        For Each Renglon As DataGridViewRow In dgvAbonos.Rows
            ' Overdue rows (column 7 above zero) go back to the colour stored in their
            ' ga_ColorOriginal cell. All other rows return to the grid default.
            If Renglon.Cells(7).Value > 0 Then
                Renglon.DefaultCellStyle.BackColor = Renglon.Cells(ga_ColorOriginal).Value
            Else
                dgvAbonos.Rows(Renglon.Index).DefaultCellStyle.BackColor = Nothing
            End If
            Renglon.Cells(ga_Seleccionado).Value = ""
        Next

        ' Refresh repaints the boxes at once. Setting the text also fires the total handler, which
        ' would disable Register even without the explicit line below.
        tbTotalAPagar.Text = "0.00" : tbTotalAPagar.Refresh()
        tbTotalAPagarMN.Text = "0.00" : tbTotalAPagarMN.Refresh()

        btnPagoTotalVencido.Enabled = True : chbPagoSelectivo.Enabled = True
        If chbPagoSelectivo.Checked Then chbPagoSelectivo.Checked = False
        btnPagoAutomatico.Enabled = True
        pTipoDePago = TipoDePago.Nada : btnRegistrar.Enabled = False
    End Sub

End Class
