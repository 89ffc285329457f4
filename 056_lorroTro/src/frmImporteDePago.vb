''' <summary>
''' Collects a payment amount in national or foreign currency and hands back the currency and
''' exchange rate used. The caller sets the write-only properties before showing the form. Load
''' fills the maximum-amount boxes and the currency list, and the check box then chooses which
''' amount box is editable and where the rate comes from. The two TextChanged handlers keep both
''' amount boxes in step through the rate. Accept writes "A" into the hidden tbSalir (otherwise it
''' stays "S") and hides and closes the form; closed from ShowDialog it is not disposed, so its state can
''' still be read afterwards.
''' </summary>
Public Class frmImporteDePago

    '__________________________________________________________________________________________
    Private pFechaDeOperacion As Date = Nothing
    Private pCaja As Integer = 0
    ''' <summary>
    ''' Server and database names are passed only to the exchange-rate lookup when a foreign
    ''' currency is chosen.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pMonedaNacional As String = ""
    Private pAdeudoTotal As Decimal = 0
    Private pAdeudoTotalMN As Decimal = 0
    ''' <summary>
    ''' Holds either pMON, for national currency, or the trimmed Moneda column of the exchange-rate
    ''' row read for the chosen foreign currency.
    ''' </summary>
    Private pMonedaSeleccionada = Nothing
    Private pTipoCambioSeleccionado As Decimal = 0
    ''' <summary>
    ''' Re-entrancy guards: each TextChanged handler raises one of these while it writes the other
    ''' box, so the other handler skips its own recalculation and the two boxes do not update each
    ''' other in a loop.
    ''' </summary>
    Private ProcesandoME As Boolean = False
    Private ProcesandoMN As Boolean = False
    '__________________________________________________________________________________________
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal FechaDeOpe As Date)
            pFechaDeOperacion = FechaDeOpe
        End Set
    End Property
    '__________________________________________________________________________________________

    '__________________________________________________________________________________________
    Public WriteOnly Property Servidor() As String
        Set(ByVal vServidor As String)
            pServidor = vServidor
        End Set
    End Property
    '__________________________________________________________________________________________

    '__________________________________________________________________________________________
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal vBaseDeDatos As String)
            pBaseDeDatos = vBaseDeDatos
        End Set
    End Property
    '__________________________________________________________________________________________

    '__________________________________________________________________________________________
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal vMonedaNacional As String)
            pMonedaNacional = vMonedaNacional
        End Set
    End Property
    '__________________________________________________________________________________________

    '__________________________________________________________________________________________
    Public WriteOnly Property AdeudoTotal() As Decimal
        Set(ByVal vAdeudoTotal As Decimal)
            pAdeudoTotal = vAdeudoTotal
        End Set
    End Property
    '__________________________________________________________________________________________

    '__________________________________________________________________________________________
    Public WriteOnly Property AdeudoTotalMN() As Decimal
        Set(ByVal vAdeudoTotalMN As Decimal)
            pAdeudoTotalMN = vAdeudoTotalMN
        End Set
    End Property
    '__________________________________________________________________________________________

    '__________________________________________________________________________________________
    Public ReadOnly Property MonedaSeleccionada() As String
        Get
            Return pMonedaSeleccionada
        End Get
    End Property
    '__________________________________________________________________________________________

    '__________________________________________________________________________________________
    Public ReadOnly Property TipoCambioSeleccionado() As Decimal
        Get
            Return pTipoCambioSeleccionado
        End Get
    End Property
    '__________________________________________________________________________________________
    Private Sub chbMonedaNacional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbMonedaNacional.CheckedChanged
        ' National currency: the rate is fixed at 1 and only the MN box is editable, so typing 250
        ' there shows 250.00 in the other box.
        If chbMonedaNacional.Checked = True Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' An index of -1 clears the combo's selection.
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
            tbImporteDelPago.Enabled = False
            tbImporteDelPagoMN.Enabled = True

            pMonedaSeleccionada = pMON
            pTipoCambioSeleccionado = 1

            tbImporteDelPagoMN.Select()
            tbImporteDelPagoMN.Focus()
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Defaults to the first currency in the list.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0

            tbMonedaNacional.Visible = False
            tbImporteDelPago.Enabled = True
            tbImporteDelPagoMN.Enabled = False

            If cmbMoneda.Items.Count > 0 Then

                Dim oHistTC As New clsALVIVIO.clsMantHistoricoMonedas
                Dim dr As OleDb.OleDbDataReader

                dr = Nothing

                ' The lookup is keyed on the combo's SelectedValue, and only the first row
                ' returned is read.
                dr = oHistTC.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor,
                                                   cmbMoneda.SelectedValue)

                If dr.HasRows = True Then
                    dr.Read()

                    Dim vFecha = dr("Fecha")
                    Dim vHora = dr("Hora")
                    Dim vValorDeCompra As Decimal = dr("ValorDeCompra")
                    Dim vValorDeVenta As Decimal = dr("ValorDeVenta")
                    Dim vValorPromedio As Decimal = dr("ValorPromedio")

                    pMonedaSeleccionada = dr("Moneda").ToString.Trim

                    ' Priority is UsarVC, then UsarVV, then UsarVP; if none is set, the rate keeps
                    ' whatever value it had before.
                    If dr("UsarVC") Then
                        pTipoCambioSeleccionado = dr("ValorDeCompra")
                    ElseIf dr("UsarVV") Then
                        pTipoCambioSeleccionado = dr("ValorDeVenta")
                    ElseIf dr("UsarVP") Then
                        pTipoCambioSeleccionado = dr("ValorPromedio")
                    End If

                    Dim vMaximo As Decimal = 0
                    Dim vMaximoMN As Decimal = 0
                    If IsNumeric(tbImporteMaximo.Text) = True Then
                        vMaximo = tbImporteMaximo.Text
                    End If
                    If IsNumeric(tbImporteMaximoMN.Text) = True Then
                        vMaximoMN = tbImporteMaximoMN.Text
                    End If
                    ' The foreign maximum is rescaled only while both maximum boxes still hold the
                    ' same number. Example: 1,000.00 in both at rate 20 gives 50.00. After that
                    ' the boxes differ, so toggling the box again does not divide a second time.
                    If vMaximo = vMaximoMN Then
                        tbImporteMaximo.Text = Format((vMaximoMN / pTipoCambioSeleccionado), "###,###,###,##0.00##")
                    End If

                End If
                dr.Close()

                ' The warning appears whenever the list has currencies, even when no rate row was
                ' found.
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." &
                       vbNewLine & vbNewLine &
                       "Moneda seleccionada [" & pMonedaSeleccionada.trim & "]. " &
                       "TipoDeCambio [" & Format(pTipoCambioSeleccionado, "###,###,###,##0.00##") & "]",
                       MsgBoxStyle.Exclamation, "VENTA EN MONEDA EXTRANJERA")

                tbImporteDelPago.Select()
                tbImporteDelPago.Focus()
            Else
                ' With an empty currency list, it falls back to national currency at rate 1.
                pMonedaSeleccionada = pMON
                pTipoCambioSeleccionado = 1
            End If
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Shared highlight for both amount boxes. The sender is late-bound, and the empty Catch
    ''' ignores any failure.
    ''' </summary>
    Private Sub tbImporteDelPago_GotFocus(sender As Object, e As EventArgs) _
            Handles tbImporteDelPago.GotFocus,
                    tbImporteDelPagoMN.GotFocus
        Try

            sender.BackColor = Color.Yellow
            sender.SelectAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles tbImporteDelPago.KeyPress, tbImporteDelPagoMN.KeyPress

        ' The key is uppercased and converted to its character code; 13 is Enter.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = 13 Then
            btnAceptarClick()
        Else
            ' A result of 0 from SoloNumeros is treated as a rejected key and suppressed.
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If

        ' Enter and Escape are marked handled so the text box does not process them further.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmImporteDePago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim vTipoDeMoneda As Boolean = True
        Dim vMoneda = Nothing

        ' The format shows two to four decimals, for example 1234.5 as "1,234.50" and 1.23456 as
        ' "1.2346".
        tbImporteMaximo.Text = Format(pAdeudoTotal, "###,###,###,##0.00##")
        tbImporteMaximoMN.Text = Format(pAdeudoTotalMN, "###,###,###,##0.00##")
        tbSalir.Text = "S"
        tbImporteDelPago.Text = ""
        tbImporteDelPagoMN.Text = ""

        LLenarComboDeMonedas(cmbMoneda)
        tbMonedaNacional.Text = pMonedaNacional

        ' The designer already set Checked, which raised CheckedChanged then (national currency at
        ' rate 1), so on a fresh form this assignment raises nothing.
        chbMonedaNacional.Checked = True

        Try
            ' Reads per-user VB settings with defaults 1 and "". If a read fails, the initial True
            ' and Nothing are kept.
            vTipoDeMoneda = GetSetting("AVI7", "COT", "MonNac", 1)
            vMoneda = GetSetting("AVI7", "COT", "Moneda", "")
        Catch ex As Exception

        End Try

        ' Only visibility and the combo selection change here; the check box and the selected rate
        ' are left as they are.
        If vTipoDeMoneda = True Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            cmbMoneda.SelectedValue = vMoneda
        End If

        tbImporteDelPagoMN.Select()
        tbImporteDelPagoMN.Focus()

    End Sub

    Private Sub tbImporteDelPago_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tbImporteDelPago.LostFocus,
                tbImporteDelPagoMN.LostFocus

        Dim vImporteMN As Decimal = 0
        Dim vImporteME As Decimal = 0

        ' The sender is dispatched by its Name. Non-numeric text is reformatted as 0.00, and the
        ' reformat raises TextChanged, which recomputes the other box from the formatted value.
        Select Case sender.name
            Case "tbImporteDelPago"
                If IsNumeric(tbImporteDelPago.Text) = True Then
                    vImporteME = tbImporteDelPago.Text
                End If
                tbImporteDelPago.Text = Format(vImporteME, "###,###,###,##0.00##")
            Case "tbImporteDelPagoMN"
                If IsNumeric(tbImporteDelPagoMN.Text) = True Then
                    vImporteMN = tbImporteDelPagoMN.Text
                End If
                tbImporteDelPagoMN.Text = Format(vImporteMN, "###,###,###,##0.00##")
        End Select

        Try
            sender.BackColor = System.Drawing.SystemColors.Window
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbImporteDelPago_TextChanged(sender As Object, e As EventArgs) _
            Handles tbImporteDelPago.TextChanged

        ' Skipped while the MN handler is writing this box.
        If ProcesandoMN = True Then

        Else
            Dim vImporteME As Decimal = 0
            Dim vImporteMN As Decimal = 0

            If IsNumeric(tbImporteDelPago.Text) = True Then
                vImporteME = tbImporteDelPago.Text
            End If

            ProcesandoME = True
            ' Example: 10 at rate 20 gives 200.00 in national currency.
            vImporteMN = vImporteME * pTipoCambioSeleccionado
            tbImporteDelPagoMN.Text = Format(vImporteMN, "###,###,###,##0.00##")
            ProcesandoME = False
        End If
    End Sub

    Private Sub tbImporteDelPagoMN_TextChanged(sender As Object, e As EventArgs) _
            Handles tbImporteDelPagoMN.TextChanged

        If ProcesandoME = True Then

        Else
            Dim vImporteME As Decimal = 0
            Dim vImporteMN As Decimal = 0

            If IsNumeric(tbImporteDelPagoMN.Text) = True Then
                vImporteMN = tbImporteDelPagoMN.Text
            End If

            ProcesandoMN = True
            ' The inverse of the other handler: 200 at rate 20 gives 10.00.
            vImporteME = vImporteMN / pTipoCambioSeleccionado
            tbImporteDelPago.Text = Format(vImporteME, "###,###,###,##0.00##")
            ProcesandoMN = False
        End If

    End Sub

    ''' <summary>
    ''' Shared by the button and the Enter key. Both boxes are parsed on their own, and each must be
    ''' non-zero before the dialog is accepted.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim vImporte As Decimal = 0
        Dim vImporteMN As Decimal = 0

        If IsNumeric(tbImporteDelPago.Text) = True Then
            vImporte = tbImporteDelPago.Text
        End If

        If IsNumeric(tbImporteDelPagoMN.Text) = True Then
            vImporteMN = tbImporteDelPagoMN.Text
        End If

        If vImporte = 0 Then
            MsgBox("Debe especificar un importe del pago a realizar.", MsgBoxStyle.Exclamation,
                   "IMPORTE DEL PAGO")
            Exit Sub
        End If

        If vImporteMN = 0 Then
            MsgBox("Debe especificar un importe del pago a realizar.", MsgBoxStyle.Exclamation,
                   "IMPORTE DEL PAGO")
            Exit Sub
        End If

        ' "A" marks acceptance. Closed, not only hidden (Mono re-enables the windows a modal dialog
        ' disabled only when it closes); the caller still reads the instance.
        tbSalir.Text = "A"
        Me.Hide()
        Me.Close()
    End Sub
End Class
