''' <summary>
''' Splits a VAT-inclusive sale price into its net price and its VAT amount. Load fills the boxes
''' with defaults and the last saved VAT percentage, then clears Cargando. After that, every edit of
''' the price or percentage box recalculates the net price with DesglosarIVA and then the VAT with
''' CalcularIVA from that net price. Accepting hides the form and leaves tbSalir as "A"; a failed
''' check leaves it as "S".
''' </summary>
Public Class frmDesgloseDelIVA
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Stays True until Load has assigned the starting values, so TextChanged skips calculating
    ''' while they are set.
    ''' </summary>
    Dim Cargando As Boolean = True

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        tbSalir.Text = "A"

        ' If both price and percentage are zero, neither check stops the method, so the form hides
        ' with "A" and nothing is saved.
        If tbPrecioDeVenta.Text > 0 Then
            If tbPorcentajeDeIVA.Text > 0 Then
                ' Stored so the next Load reads it back through GetSetting.
                SaveSetting("AVI5", "CNFG", "IVA", Trim(tbPorcentajeDeIVA.Text))
            Else
                MsgBox("Debe especificar un porcentaje de IVA para calcular", MsgBoxStyle.Exclamation, "PORCENTAJE DE IVA")
                tbPorcentajeDeIVA.Focus()
                tbSalir.Text = "S"
                Exit Sub
            End If
        Else
            If tbPorcentajeDeIVA.Text > 0 Then
                MsgBox("Debe especificar un precio de venta para calcular", MsgBoxStyle.Exclamation, "PRECIO DE VENTA")
                tbPrecioDeVenta.Focus()
                tbSalir.Text = "S"
                Exit Sub
            End If
        End If

        Me.Hide()
    End Sub

    Private Sub frmDesgloseDeIVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbSalir.Text = "S"

        tbPrecioDeVenta.Text = "0.00"
        tbPorcentajeDeIVA.Text = GetSetting("AVI5", "CNFG", "IVA", 0)
        tbPrecioDesglosado.Text = "0.00"
        tbIVA.Text = "0.0"

        Cargando = False
    End Sub

    Private Sub tbPrecioDeVenta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPrecioDeVenta.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbPrecioDeVenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbPrecioDeVenta.KeyPress, tbPorcentajeDeIVA.KeyPress
        ' Enter (13) runs the accept handler. Other keys go through SoloNumeros, and a returned 0
        ' discards the key through e.Handled.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = 13 Then
            btnAceptar_Click(sender, e)
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbPrecioDeVenta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPrecioDeVenta.LostFocus, tbPorcentajeDeIVA.LostFocus
        oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)

        ' Only the price box is painted yellow on GotFocus, so only it is reset to white here.
        Select Case sender.name
            Case "tbPorcentajeDeIVA"
            Case Else
                oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        End Select
    End Sub

    Private Sub tbPrecioDeVenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPrecioDeVenta.TextChanged, tbPorcentajeDeIVA.TextChanged
        If Cargando = True Then Exit Sub

        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)

        ' Order matters because CalcularIVA reads the net price just written. For example, price
        ' 116 at 16% gives 116 / 1.16 = 100.00, and then VAT 116 − 100 = 16.00.
        tbPrecioDesglosado.Text = DesglosarIVA(tbPrecioDeVenta, tbPorcentajeDeIVA)
        tbIVA.Text = CalcularIVA(tbPrecioDeVenta, tbPrecioDesglosado)
    End Sub

    Private Function DesglosarIVA(ByVal PrecioDeVenta As System.Windows.Forms.TextBox, ByVal PorcentajeDeIVA As System.Windows.Forms.TextBox) As Decimal
        Dim Valor As Decimal
        Valor = 0#

        If IsNumeric(PrecioDeVenta.Text) = False Then PrecioDeVenta.Text = 0
        If IsNumeric(PorcentajeDeIVA.Text) = False Then PorcentajeDeIVA.Text = 0

        ' Format yields a rounded string with separators, which is converted back to Decimal on
        ' assignment.
        Valor = Format(PrecioDeVenta.Text / (1 + (PorcentajeDeIVA.Text / 100)), "###,###,###,##0.00")

        DesglosarIVA = Valor
    End Function

    Private Function CalcularIVA(ByVal PrecioDeVenta As System.Windows.Forms.TextBox, ByRef PrecioDesglosado As System.Windows.Forms.TextBox) As Decimal
        Dim Valor As Decimal
        Valor = 0#

        If IsNumeric(PrecioDeVenta.Text) = False Then PrecioDeVenta.Text = 0
        If IsNumeric(PrecioDesglosado.Text) = False Then PrecioDesglosado.Text = 0

        ' The VAT is gross minus the rounded net, so the rounding difference lands here. For
        ' example, price 10 at 16% gives net 8.62 and VAT 1.38.
        Valor = Format(PrecioDeVenta.Text - PrecioDesglosado.Text, "###,###,##0.00")

        CalcularIVA = Valor
    End Function
End Class
