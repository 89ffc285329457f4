Imports System.Linq

Public Class frmPorcentajeDescuento

#Region "Declaraciones"
    ''' <summary>
    ''' True from construction until frmDescuento_Load finishes. The designer's initial "0.00" text
    ''' fires tbDescuento_TextChanged while this is still True, so the three TextChanged handlers
    ''' skip recalculation until the form has loaded.
    ''' </summary>
    Dim pCargando As Boolean = True
    ''' <summary>
    ''' Set while tbDescuento_TextChanged writes the amount boxes, or an amount handler writes the
    ''' other amount box, so the amount handlers ignore the TextChanged events that those writes
    ''' cause.
    ''' </summary>
    Dim pCalcPD As Boolean = False
    ''' <summary>
    ''' Set while an amount handler writes tbDescuento, so tbDescuento_TextChanged ignores that
    ''' write instead of recomputing the amounts again.
    ''' </summary>
    Dim pCalcID As Boolean = False
    Dim pMN As String = ""
    Dim pMON As String = ""
    ''' <summary>
    ''' Stored here, but the calculations parse the rate from tbTipoCambio and fall back to 1 when
    ''' that text is not numeric.
    ''' </summary>
    Dim pTDC As Decimal = 1
    Dim pImporteVenta As Decimal = 0
    Dim pImporteVentaMN As Decimal = 0
    Dim pPOI As String = ""
    Dim pDescuento As Decimal = 0
    Dim pImporteDescuento As Decimal = 0
    Dim pImporteDescuentoMN As Decimal = 0
    Dim pImporteVentaFinal As Decimal = 0
    Dim pImporteVentaFinalMN As Decimal = 0

    ''' <summary>
    ''' Compared with Moneda at load to choose between national-currency and foreign-currency mode,
    ''' so both must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            pMN = value
        End Set
    End Property

    Public WriteOnly Property Moneda() As String
        Set(ByVal value As String)
            pMON = value
            tbMoneda.Text = pMON
        End Set
    End Property

    ''' <summary>
    ''' Displayed with four decimals, and the recalculation handlers read that displayed text, not
    ''' pTDC. For example, 17.123456 is used as 17.1235.
    ''' </summary>
    Public WriteOnly Property TipoDeCambio() As Decimal
        Set(ByVal value As Decimal)
            pTDC = value
            tbTipoCambio.Text = pTDC.ToString("n4")
        End Set
    End Property
    ''' <summary>
    ''' Every recalculation handler reads both ImporteVenta and ImporteVentaMN, whichever currency
    ''' mode is active, so both feed the results.
    ''' </summary>
    Public WriteOnly Property ImporteVenta() As Decimal
        Set(ByVal value As Decimal)
            pImporteVenta = value
            tbImporteVenta.Text = pImporteVenta.ToString("n6")
        End Set
    End Property
    Public WriteOnly Property ImporteVentaMN() As Decimal
        Set(ByVal value As Decimal)
            pImporteVentaMN = value
            tbImporteVentaMN.Text = pImporteVentaMN.ToString("n6")
        End Set
    End Property
    Public ReadOnly Property PorcentajeOImporte() As String
        Get
            Return pPOI
        End Get
    End Property

    Public ReadOnly Property Descuento() As Decimal
        Get
            Return pDescuento
        End Get
    End Property

    Public ReadOnly Property ImporteDescuento() As Decimal
        Get
            Return pImporteDescuento
        End Get
    End Property
    Public ReadOnly Property ImporteDescuentoMN() As Decimal
        Get
            Return pImporteDescuentoMN
        End Get
    End Property
    ''' <summary>
    ''' The caller sets this to show an initial final amount, and it is overwritten with the box
    ''' contents when the user accepts.
    ''' </summary>
    Public Property ImporteVentaFinal() As Decimal
        Get
            Return pImporteVentaFinal
        End Get
        Set(ByVal value As Decimal)
            pImporteVentaFinal = value
            tbImporteVentaFinal.Text = pImporteVentaFinal.ToString("n6")
        End Set
    End Property
    Public Property ImporteVentaFinalMN() As Decimal
        Get
            Return pImporteVentaFinalMN
        End Get
        Set(ByVal value As Decimal)
            pImporteVentaFinalMN = value
            tbImporteVentaFinalMN.Text = pImporteVentaFinalMN.ToString("n6")

        End Set
    End Property

#End Region

#Region "Forma"

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        btnAceptarClick()

    End Sub

    ''' <summary>
    ''' Highlights the entry box and selects its contents so typing replaces the value. Any failure
    ''' from the late-bound calls is swallowed.
    ''' </summary>
    Private Sub CamposNumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteDescuentoMN.GotFocus, tbImporteDescuento.GotFocus, tbDescuento.GotFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Filters keys for the percentage box and the national-currency amount box. Enter accepts the
    ''' dialog, a second decimal point is dropped, and any other key is dropped when
    ''' oProcGenerales.SoloNumeros returns a code different from the one passed.
    ''' </summary>
    Private Sub tbPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDescuento.KeyPress, tbImporteDescuentoMN.KeyPress
        Dim vcc As Short = Asc(UCase(e.KeyChar))
        Select Case vcc
            Case 13 'ENTER
                btnAceptarClick()
            Case 46 'PUNTO
                ' Counts the dots already present, so with "12.5" in the box a further "." is
                ' discarded.
                If CStr(sender.Text.Trim).Count(Function(c As Char) c = "."c) > 0 Then
                    e.Handled = True
                ElseIf vcc <> oProcGenerales.SoloNumeros(vcc, True) Then
                    e.Handled = True
                End If
            Case Else
                If vcc <> oProcGenerales.SoloNumeros(vcc, True) Then
                    e.Handled = True
                End If
        End Select
    End Sub


    ''' <summary>
    ''' KeyPreview is on, so Esc hides the dialog from any control. tbSalir keeps "S" and the result
    ''' fields keep their previous values.
    ''' </summary>
    Private Sub frmPorcentajeDescuento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim vcc As Short = Asc(e.KeyChar)
        If vcc = 27 Then
            Hide()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows only one control of each overlapping pair. The national and foreign panels share the
    ''' same positions, as do the two discount-amount boxes. Equal currency codes expose the
    ''' national-currency controls, and different codes expose the foreign ones.
    ''' </summary>
    Private Sub frmPorcentajeDescuento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbSalir.Text = "S"

        If pMON = pMN Then
            'SON PESOS
            pnlImporteVenta.Visible = False
            pnlImporteVenta.Enabled = False
            pnlImporteVentaMN.Visible = True
            pnlImporteVentaMN.Enabled = True
            tbImporteDescuento.Visible = False
            tbImporteDescuento.Enabled = False
            tbImporteDescuentoMN.Visible = True
            tbImporteDescuentoMN.Enabled = True
            pnlImporteVentaFinal.Visible = False
            pnlImporteVentaFinal.Enabled = False
            pnlImporteVentaFinalMN.Visible = True
            pnlImporteVentaFinalMN.Enabled = True
        Else
            'SON DOLARES
            pnlImporteVenta.Visible = True
            pnlImporteVenta.Enabled = True
            pnlImporteVentaMN.Visible = False
            pnlImporteVentaMN.Enabled = False
            tbImporteDescuento.Visible = True
            tbImporteDescuento.Enabled = True
            tbImporteDescuentoMN.Visible = False
            tbImporteDescuentoMN.Enabled = False
            pnlImporteVentaFinal.Visible = True
            pnlImporteVentaFinal.Enabled = True
            pnlImporteVentaFinalMN.Visible = False
            pnlImporteVentaFinalMN.Enabled = False
        End If
    End Sub

    Private Sub tbPorcentaje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescuento.LostFocus, tbImporteDescuento.LostFocus, tbImporteDescuentoMN.LostFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs when a percentage is entered and derives the discount and final amounts in both
    ''' currencies.
    ''' </summary>
    Private Sub tbDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescuento.TextChanged

        If pCargando Then Exit Sub
        If pCalcID Then Exit Sub

        pCalcPD = True

        Dim dTdC As Decimal = 1
        Dim dImporteVenta As Decimal = 0
        Dim dImporteVentaMN As Decimal = 0
        Dim dPorcentadoD As Decimal = 0

        Dim dImporteDescuento As Decimal = 0
        Dim dImporteDescuentoMN As Decimal = 0

        Dim dImporteVentaFinal As Decimal = 0
        Dim dImporteVentaFinalMN As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then dTdC = CDec(tbTipoCambio.Text)
        dImporteVenta = pImporteVenta
        dImporteVentaMN = pImporteVentaMN
        If IsNumeric(tbDescuento.Text) Then dPorcentadoD = CDec(tbDescuento.Text)

        ' Caps the percentage at 100. The assignment re-raises this handler, which recalculates
        ' with 100 and clears pCalcPD itself before this call exits.
        If dPorcentadoD > 100 Then
            tbDescuento.Text = 100
            Exit Sub
        End If

        ' Example: a sale of 200 at 10 percent gives a final amount of 180 and a discount of 20.
        dImporteVentaFinal = dImporteVenta - (dImporteVenta * (dPorcentadoD / 100))
        dImporteDescuento = dImporteVenta - dImporteVentaFinal

        ' The national-currency figures reduce pImporteVentaMN, already in national currency, by
        ' the same percentage, so they need no rate.
        dImporteVentaFinalMN = (dImporteVentaMN - (dImporteVentaMN * (dPorcentadoD / 100)))
        dImporteDescuentoMN = (dImporteVentaMN - dImporteVentaFinalMN)

        ' These writes fire the amount handlers, which return at once because pCalcPD is True.
        tbImporteDescuento.Text = Math.Round(dImporteDescuento, 6)
        tbImporteDescuentoMN.Text = Math.Round(dImporteDescuentoMN, 6)

        tbImporteVentaFinal.Text = Math.Round(dImporteVentaFinal, 6)
        tbImporteVentaFinalMN.Text = Math.Round(dImporteVentaFinalMN, 6)

        pCalcPD = False
    End Sub

    ''' <summary>
    ''' Runs when a foreign-currency discount is entered and derives the national-currency discount,
    ''' the final amounts and the percentage.
    ''' </summary>
    Private Sub tbImporteDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteDescuento.TextChanged

        If pCargando Then Exit Sub
        If pCalcPD Then Exit Sub

        pCalcID = True

        Dim dTdC As Decimal = 1
        Dim dImporteVenta As Decimal = 0
        Dim dImporteVentaMN As Decimal = 0
        Dim dPorcentadoD As Decimal = 0

        Dim dImporteDescuento As Decimal = 0
        Dim dImporteDescuentoMN As Decimal = 0

        Dim dImporteVentaFinal As Decimal = 0
        Dim dImporteVentaFinalMN As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then dTdC = CDec(tbTipoCambio.Text)
        dImporteVenta = pImporteVenta
        dImporteVentaMN = pImporteVentaMN
        If IsNumeric(tbImporteDescuento.Text) Then dImporteDescuento = CDec(tbImporteDescuento.Text)

        ' In national mode the national discount equals the entered one. Otherwise it is the
        ' entered amount times the rate, so 10 at a rate of 20 gives 200.
        If pMON = pMN Then
            If IsNumeric(tbImporteDescuentoMN.Text) Then dImporteDescuentoMN = dImporteDescuento
        Else
            If IsNumeric(tbImporteDescuento.Text) Then dImporteDescuentoMN = (dImporteDescuento * dTdC)
        End If

        ' A discount above the sale amount is not applied. Instead the national-currency box is
        ' rewritten, which raises tbImporteDescuentoMN_TextChanged to recalculate from that value.
        If dImporteDescuento > dImporteVenta Then
            tbImporteDescuentoMN.Text = Format(dImporteVentaMN, "###,###,###,##0.00####")
            Exit Sub
        End If

        dImporteVentaFinal = dImporteVenta - dImporteDescuento
        dImporteVentaFinalMN = dImporteVentaMN - dImporteDescuentoMN

        ' Recovers the percentage from the final amount. A sale of 200 with a discount of 50
        ' leaves 150, and 100 - 150*100/200 = 25.
        dPorcentadoD = (100 - ((dImporteVentaFinal * 100) / dImporteVenta))

        ' The national discount goes to its box with pCalcPD set, so its handler returns at once.
        pCalcPD = True
        tbImporteDescuentoMN.Text = dImporteDescuentoMN.ToString("n6")
        pCalcPD = False

        ' Writing the percentage raises tbDescuento_TextChanged, which returns because pCalcID is
        ' True.
        tbDescuento.Text = dPorcentadoD.ToString("n4")

        tbImporteVentaFinal.Text = dImporteVentaFinal.ToString("n6")
        tbImporteVentaFinalMN.Text = dImporteVentaFinalMN.ToString("n6")

        pCalcID = False
    End Sub

    ''' <summary>
    ''' Mirrors tbImporteDescuento_TextChanged for a national-currency discount, converting in the
    ''' other direction.
    ''' </summary>
    Private Sub tbImporteDescuentoMN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteDescuentoMN.TextChanged

        If pCargando Then Exit Sub
        If pCalcPD Then Exit Sub

        pCalcID = True

        Dim dTdC As Decimal = 1
        Dim dImporteVenta As Decimal = 0
        Dim dImporteVentaMN As Decimal = 0
        Dim dPorcentadoD As Decimal = 0

        Dim dImporteDescuento As Decimal = 0
        Dim dImporteDescuentoMN As Decimal = 0

        Dim dImporteVentaFinal As Decimal = 0
        Dim dImporteVentaFinalMN As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then dTdC = CDec(tbTipoCambio.Text)

        dImporteVenta = pImporteVenta
        dImporteVentaMN = pImporteVentaMN
        If IsNumeric(tbImporteDescuentoMN.Text) Then dImporteDescuentoMN = CDec(tbImporteDescuentoMN.Text)

        If pMON = pMN Then
            If IsNumeric(tbImporteDescuentoMN.Text) Then dImporteDescuento = dImporteDescuentoMN
        Else
            ' Divides by the rate to get the foreign amount, so 400 at a rate of 20 gives 20.
            If IsNumeric(tbImporteDescuentoMN.Text) Then dImporteDescuento = (dImporteDescuentoMN / dTdC)
        End If

        ' A discount over the limit rewrites the foreign-currency box with the sale amount, which
        ' raises that box's handler in turn.
        If dImporteDescuento > dImporteVenta Then
            tbImporteDescuento.Text = Format(dImporteVenta, "###,###,###,##0.00####")
            Exit Sub
        End If

        dImporteVentaFinal = dImporteVenta - dImporteDescuento
        dImporteVentaFinalMN = dImporteVentaMN - dImporteDescuentoMN


        dPorcentadoD = (100 - ((dImporteVentaFinal * 100) / dImporteVenta))

        pCalcPD = True
        tbImporteDescuento.Text = dImporteDescuento.ToString("n6")
        pCalcPD = False

        tbDescuento.Text = dPorcentadoD.ToString("n4")

        tbImporteVentaFinal.Text = dImporteVentaFinal.ToString("n6")
        tbImporteVentaFinalMN.Text = dImporteVentaFinalMN.ToString("n6")

        pCalcID = False

    End Sub

    ''' <summary>
    ''' Runs on the same Load event as frmPorcentajeDescuento_Load and is the handler that clears
    ''' pCargando, so recalculation is enabled from here on.
    ''' </summary>
    Private Sub frmDescuento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pCargando = True

        If pMON = pMN Then
            'SON PESOS
            pnlImporteVenta.Visible = False
            pnlImporteVenta.Enabled = False
            pnlImporteVentaMN.Visible = True
            pnlImporteVentaMN.Enabled = True
            pnlImporteVenta.Visible = False
            pnlImporteVenta.Enabled = False
            pnlImporteVentaFinalMN.Visible = True
            pnlImporteVentaFinalMN.Enabled = True
        Else
            'SON DOLARES
            pnlImporteVenta.Visible = True
            pnlImporteVenta.Enabled = True
            pnlImporteVentaMN.Visible = False
            pnlImporteVentaMN.Enabled = False
            pnlImporteVenta.Visible = True
            pnlImporteVenta.Enabled = True
            pnlImporteVentaFinalMN.Visible = False
            pnlImporteVentaFinalMN.Enabled = False
        End If

        tbSalir.Text = "S"

        pCargando = False
    End Sub
#End Region

#Region "Procesos"
    ''' <summary>
    ''' Reads every box, using 0 for any non-numeric text, and copies the values into the fields
    ''' behind the read-only properties.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim dDescuento As Decimal = 0
        Dim dImporteDescuento As Decimal = 0
        Dim dImporteDescuentoMN As Decimal = 0
        Dim dImporteVentaFinal As Decimal = 0
        Dim dImporteVentaFinalMN As Decimal = 0

        If IsNumeric(tbDescuento.Text) Then dDescuento = CDec(tbDescuento.Text)
        If IsNumeric(tbImporteDescuento.Text) Then dImporteDescuento = CDec(tbImporteDescuento.Text)
        If IsNumeric(tbImporteDescuentoMN.Text) Then dImporteDescuentoMN = CDec(tbImporteDescuentoMN.Text)
        If IsNumeric(tbImporteVentaFinal.Text) Then dImporteVentaFinal = CDec(tbImporteVentaFinal.Text)
        If IsNumeric(tbImporteVentaFinalMN.Text) Then dImporteVentaFinalMN = CDec(tbImporteVentaFinalMN.Text)

        ' Marks the dialog as accepted, while closing with Esc leaves "S".
        tbSalir.Text = "A"
        pDescuento = dDescuento

        ' In national mode the foreign boxes are hidden, so both the foreign and national results
        ' are taken from the national-currency boxes.
        If pMON = pMN Then
            pImporteDescuento = dImporteDescuentoMN
            pImporteDescuentoMN = dImporteDescuentoMN
            pImporteVentaFinal = dImporteVentaFinalMN
            pImporteVentaFinalMN = dImporteVentaFinalMN
        Else
            pImporteDescuento = dImporteDescuento
            pImporteDescuentoMN = dImporteDescuentoMN
            pImporteVentaFinal = dImporteVentaFinal
            pImporteVentaFinalMN = dImporteVentaFinalMN
        End If

        ' Closed from ShowDialog the form is not disposed, so the caller can still read the result
        ' properties afterwards (Mono re-enables the windows a modal dialog disabled only when it closes).
        Me.Hide()
        Me.Close()
    End Sub


#End Region

End Class
