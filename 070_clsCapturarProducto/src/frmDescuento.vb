''' <summary>
''' Dialog that keeps the discount percentage, the discount amount and the final price in step, and
''' copies the shown values into its fields only on accept. Moneda and MonedaNacional must be set
''' before the form loads, because Load compares them once to choose which panels appear.
''' </summary>
Public Class frmDescuento
    ''' <summary>
    ''' Starts True and stays True until Load finishes, so text written into the boxes by the
    ''' property setters before the form is shown runs none of the TextChanged calculations.
    ''' </summary>
    Private pCargando As Boolean = True
    ''' <summary>
    ''' Re-entry guards: while one handler writes the other boxes, their TextChanged handlers see
    ''' these flags and return without recalculating, which stops the handlers from feeding back
    ''' into each other.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private pCalcPD As Boolean = False
    Private pCalcID As Boolean = False
    Private pMN As String = ""          'String 
    Private pMON As String = ""         'String
    ''' <summary>
    ''' Kept for display only; the calculations read the rate back from tbTipoCambio instead.
    ''' </summary>
    Private pTDC As Decimal = 1         'Decimal
    Private pPrecioVenta As Decimal = 0      'Decimal
    Private pPrecioVentaMN As Decimal = 0    'Decimal
    Private pDescuento As Decimal = 0        'Decimal 
    Private pImporteDescuento As Decimal = 0 'Decimal
    Private pImporteDescuentoMN As Decimal = 0
    Private pPrecioFinal As Decimal = 0      'Decimal
    Private pPrecioFinalMN As Decimal = 0    'Decimal
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal Value As String)
            pMN = Value
        End Set
    End Property

    Public WriteOnly Property Moneda() As String
        Set(ByVal Value As String)
            pMON = Value
            tbMoneda.Text = pMON
        End Set
    End Property

    Public WriteOnly Property TipoDeCambio() As Decimal
        Set(ByVal Value As Decimal)
            pTDC = Value
            ' With four decimals, a rate of 17.123456 shows as 17.1235, and that rounded value is
            ' what the TextChanged handlers parse back.
            tbTipoCambio.Text = pTDC.ToString("n4")
        End Set
    End Property

    Public WriteOnly Property PrecioVenta() As Decimal
        Set(ByVal Value As Decimal)
            pPrecioVenta = Value
            tbPrecioVenta.Text = pPrecioVenta.ToString("n6")
        End Set
    End Property

    Public WriteOnly Property PrecioVentaMN() As Decimal
        Set(ByVal Value As Decimal)
            pPrecioVentaMN = Value
            tbPrecioVentaMN.Text = pPrecioVentaMN.ToString("n6")
        End Set
    End Property

    Public ReadOnly Property Descuento() As Decimal
        Get
            Descuento = pDescuento
        End Get
    End Property

    Public ReadOnly Property ImporteDescuento() As Decimal
        Get
            ImporteDescuento = pImporteDescuento
        End Get
    End Property

    Public ReadOnly Property ImporteDescuentoMN() As Decimal
        Get
            ImporteDescuentoMN = pImporteDescuentoMN
        End Get
    End Property

    ''' <summary>
    ''' The setter only seeds the display, because btnAceptarClick replaces pPrecioFinal with
    ''' whatever tbPrecioFinal shows when the user accepts.
    ''' </summary>
    Public Property PrecioFinal() As Decimal
        Get
            PrecioFinal = pPrecioFinal
        End Get
        Set(ByVal Value As Decimal)
            pPrecioFinal = Value
            tbPrecioFinal.Text = pPrecioFinal.ToString("n6")
        End Set
    End Property

    Public Property PrecioFinalMN() As Decimal
        Get
            PrecioFinalMN = pPrecioFinalMN
        End Get
        Set(ByVal Value As Decimal)
            pPrecioFinalMN = Value
            tbPrecioFinalMN.Text = pPrecioFinalMN.ToString("n6")
        End Set
    End Property

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub CamposNumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tbDescuento.GotFocus, _
        tbImporteDescuentoMN.GotFocus, _
        tbImporteDescuento.GotFocus
        Try
            ' oProcGenerales.PintaFondoDelObjeto is given the box and yellow here, and white in
            ' the LostFocus handler; errors from it or from SelectAll are swallowed.
            Call oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' tbImporteDescuento is not in this Handles list, so it gets neither the character filter nor
    ''' Enter-to-accept.
    ''' </summary>
    Private Sub tbPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
          tbDescuento.KeyPress, _
          tbImporteDescuentoMN.KeyPress
        Dim oChar As Short
        Dim oTXT As String
        oChar = Asc(UCase(e.KeyChar))
        Select Case oChar
            Case Else
                ' Enter accepts the dialog directly from either box, with the same effect as the
                ' button.
                If oChar = 13 Then
                    btnAceptarClick()
                    Exit Sub
                ElseIf oChar = Asc(".") Then
                    oTXT = sender.Text.Trim
                    ' Rejects a second decimal point. A first one is still passed through the same
                    ' SoloNumeros check as any other key.
                    If oTXT.Count(Function(c As Char) c = "."c) > 0 Then
                        e.Handled = True
                    Else
                        ' A key is swallowed when oProcGenerales.SoloNumeros returns a code
                        ' different from the one it was given.
                        If oChar <> oProcGenerales.SoloNumeros(oChar, True) Then
                            e.Handled = True
                        End If
                    End If
                ElseIf oChar <> oProcGenerales.SoloNumeros(oChar, True) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Escape reaches this handler from any control. The dialog is hidden
    ''' without copying the boxes into the fields, so the getters keep their earlier values (0 on a
    ''' fresh form) and tbSalir keeps "S".
    ''' </summary>
    Private Sub frmDescuento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim oChar As Short
        oChar = Asc(e.KeyChar)
        Select Case oChar
            Case Asc(Chr(Keys.Escape))  'ESCAPE
                Me.Hide()
                Me.Close()
        End Select
    End Sub

    Private Sub tbPorcentaje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tbDescuento.LostFocus, _
        tbImporteDescuento.LostFocus, _
        tbImporteDescuentoMN.LostFocus
        Try
            Call oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbDescuento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDescuento.TextChanged
        If pCargando Then
        ElseIf pCalcID Then
        Else
            pCalcPD = True
            Dim oTC As Decimal = 1
            Dim oPV As Decimal = 0
            Dim oPVMN As Decimal = 0
            Dim oD As Decimal = 0
            Dim oPD As Decimal = 0
            Dim oPDMN As Decimal = 0
            Dim oID As Decimal = 0
            Dim oIDMN As Decimal = 0
            ' A box holding non-numeric text leaves the default, so the rate falls back to 1 and
            ' the percentage to 0.
            If IsNumeric(tbTipoCambio.Text) Then oTC = tbTipoCambio.Text
            oPV = pPrecioVenta
            oPVMN = pPrecioVentaMN

            If IsNumeric(tbDescuento.Text) Then oD = tbDescuento.Text
            ' Writing 100 fires this handler again, with pCalcID still False, so it recalculates
            ' using 100 and clears pCalcPD when it finishes.
            If oD > 100 Then
                tbDescuento.Text = 100
                Exit Sub
            End If
            ' With a sale price of 200 and 15 percent, the final price is 200 - 30 = 170 and the
            ' discount amount is 30.
            oPD = oPV - ((oPV * (oD / 100)))
            oID = oPV - oPD
            oPDMN = (oPVMN - ((oPVMN * (oD / 100))))
            oIDMN = (oPVMN - oPDMN)
            tbImporteDescuento.Text = oID.ToString("n2")
            tbImporteDescuentoMN.Text = oIDMN.ToString("n2")
            tbPrecioFinal.Text = oPD.ToString("n2")
            tbPrecioFinalMN.Text = oPDMN.ToString("n2")
            pCalcPD = False
        End If
    End Sub

    Private Sub tbImporteDescuento_TextChanged(sender As Object, e As EventArgs) Handles tbImporteDescuento.TextChanged
        If pCargando Then
        ElseIf pCalcPD Then
        Else
            pCalcID = True
            Dim oTC As Decimal = 1
            Dim oPV As Decimal = 0
            Dim oPVMN As Decimal = 0
            Dim oD As Decimal = 0
            Dim oPD As Decimal = 0
            Dim oPDMN As Decimal = 0
            Dim oID As Decimal = 0
            Dim oIDMN As Decimal = 0
            If IsNumeric(tbTipoCambio.Text) Then oTC = tbTipoCambio.Text
            oPV = pPrecioVenta
            oPVMN = pPrecioVentaMN

            ' Unlike the percentage path, the amount is not rounded here, and the final prices are
            ' written with six decimals instead of two.
            If IsNumeric(tbImporteDescuento.Text) Then oID = tbImporteDescuento.Text

            ' When both currencies are the same, the national amount equals the typed amount.
            ' Otherwise it is multiplied by the rate, so 30 at a rate of 20 gives 600.
            If pMON = pMN Then
                If IsNumeric(tbImporteDescuento.Text) Then oIDMN = oID
            Else
                If IsNumeric(tbImporteDescuento.Text) Then oIDMN = (oID * oTC)
            End If

            If oID > oPV Then
                tbImporteDescuentoMN.Text = Format(oPVMN, "###,###,###,##0.00##")
                Exit Sub
            End If
            oPD = oPV - oID
            oPDMN = oPVMN - oIDMN
            ' This recovers the percentage from the remaining price: 200 - 30 = 170, and 100 -
            ' 170*100/200 = 15.
            If oPV <> 0 Then oD = 100 - (oPD * 100 / oPV)
            ' Because pCalcID is set, this write into tbDescuento does not trigger a recalculation
            ' from the percentage.
            tbDescuento.Text = oD.ToString("n4")
            tbPrecioFinal.Text = oPD.ToString("n6")
            tbPrecioFinalMN.Text = oPDMN.ToString("n6")
            pCalcID = False
        End If
    End Sub

    Private Sub tbImporteDescuentoMN_TextChanged(sender As Object, e As EventArgs) Handles tbImporteDescuentoMN.TextChanged
        If pCargando Then
        ElseIf pCalcPD Then
        Else
            pCalcID = True
            Dim oTC As Decimal = 1
            Dim oPV As Decimal = 0
            Dim oPVMN As Decimal = 0
            Dim oD As Decimal = 0
            Dim oPD As Decimal = 0
            Dim oPDMN As Decimal = 0
            Dim oID As Decimal = 0
            Dim oIDMN As Decimal = 0
            If IsNumeric(tbTipoCambio.Text) Then oTC = tbTipoCambio.Text
            oPV = pPrecioVenta
            oPVMN = pPrecioVentaMN

            If IsNumeric(tbImporteDescuentoMN.Text) Then oIDMN = tbImporteDescuentoMN.Text

            If pMON = pMN Then
                If IsNumeric(tbImporteDescuentoMN.Text) Then oID = oIDMN
            Else
                ' This is the reverse conversion: 600 at a rate of 20 gives 30 in the sale
                ' currency, which is then capped at the sale price.
                If IsNumeric(tbImporteDescuentoMN.Text) Then oID = (oIDMN / oTC)
            End If

            If oID > oPV Then
                ' Writing the sale price into the other amount box triggers that box's handler,
                ' which recalculates the percentage and the final prices from the capped amount.
                tbImporteDescuento.Text = Format(oPV, "###,###,###,##0.00##")
                Exit Sub
            End If
            oPD = oPV - oID
            oPDMN = oPVMN - oIDMN
            If oPV <> 0 Then oD = 100 - (oPD * 100 / oPV)
            tbDescuento.Text = oD.ToString("n4")
            tbPrecioFinal.Text = oPD.ToString("n6")
            tbPrecioFinalMN.Text = oPDMN.ToString("n6")
            pCalcID = False
        End If
    End Sub

    Private Sub frmDescuento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pCargando = True
        ' The national and foreign panel pairs sit at the same positions, so hiding and disabling
        ' one pair leaves only the matching price and amount boxes visible.
        If pMON = pMN Then
            pnlPVMN.Visible = True
            pnlPVMN.Enabled = True
            pnlIDMN.Visible = True
            pnlIDMN.Enabled = True
            pnlPVME.Visible = False
            pnlPVME.Enabled = False
            pnlIDME.Visible = False
            pnlIDME.Enabled = False
        Else
            pnlPVMN.Visible = False
            pnlPVMN.Enabled = False
            pnlIDMN.Visible = False
            pnlIDMN.Enabled = False
            pnlPVME.Visible = True
            pnlPVME.Enabled = True
            pnlIDME.Visible = True
            pnlIDME.Enabled = True
        End If
        ' Reset to "S" on every load. Only btnAceptarClick changes it to "A", so after the form
        ' hides it tells an accept apart from Escape.
        tbSalir.Text = "S"
        pCargando = False
    End Sub

    ''' <summary>
    ''' Reads the boxes rather than recalculating, so the accepted values are exactly what is
    ''' displayed. Any box that does not parse yields 0.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim oD As Decimal = 0
        Dim oID As Decimal = 0
        Dim oIDMN As Decimal = 0
        Dim oPF As Decimal = 0
        Dim oPFMN As Decimal = 0

        If IsNumeric(tbDescuento.Text) Then oD = tbDescuento.Text
        If IsNumeric(tbImporteDescuento.Text) Then oID = tbImporteDescuento.Text
        If IsNumeric(tbImporteDescuentoMN.Text) Then oIDMN = tbImporteDescuentoMN.Text
        ' Reformats the national amount to at least two and at most four decimals. With pCargando
        ' False, this write runs tbImporteDescuentoMN_TextChanged once more before the values are
        ' copied.
        tbImporteDescuentoMN.Text = Format(oIDMN, "###,###,###,##0.00##")

        If IsNumeric(tbPrecioFinal.Text) Then oPF = tbPrecioFinal.Text
        If IsNumeric(tbPrecioFinalMN.Text) Then oPFMN = tbPrecioFinalMN.Text

        tbSalir.Text = "A"
        pDescuento = oD
        pImporteDescuento = oID
        pImporteDescuentoMN = oIDMN
        pPrecioFinal = oPF
        pPrecioFinalMN = oPFMN
        ' The form is hidden and closed (Mono re-enables the windows a modal dialog disabled only
        ' when it closes); closed from ShowDialog it is not disposed, so the caller can still read
        ' Descuento, ImporteDescuento and the final-price properties afterwards.
        Me.Hide()
        Me.Close()
    End Sub

End Class
