Public Class frmConvertidor
    ''' <summary>
    ''' Every tab starts out shown; Load then replaces these flags with the saved "1"/"0" settings
    ''' before the tabs are laid out.
    ''' </summary>
    Dim PestañaUS As Boolean = True
    Dim PestañaSV As Boolean = True
    Dim PestañaTC As Boolean = True
    Dim PestañaKLI As Boolean = True


    'eventos GotFocus
    Private Sub CamposDeTextoUS_GotFocus(sender As Object, e As EventArgs) Handles tbUnidadCobertura.GotFocus, tbSuperficieCubrir.GotFocus
        ' The field is painted yellow while it has focus, and all its text is selected so the
        ' first key typed replaces the shown value instead of adding to it.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.selectall()
    End Sub


    'eventos KeyPress
    Private Sub CamposDeTextoUS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbUnidadCobertura.KeyPress, tbSuperficieCubrir.KeyPress
        ' The key is upper-cased before taking its code, so a letter is compared by its capital
        ' form; the codes for Escape (27) and Enter (13) are unaffected.
        Dim TeclaPresionada As Short = Asc(UCase(e.KeyChar))
        Select Case TeclaPresionada
            Case 27   'presionó ESCAPE
                Me.Hide()
            Case 13   'presionó ENTER
                ' Enter walks the focus from unit to surface and then on to btnAceptar, so the
                ' figures can be keyed in without the mouse.
                If sender.name = "tbUnidadCobertura" Then
                    tbSuperficieCubrir.Focus()
                ElseIf sender.name = "tbSuperficieCubrir" Then
                    btnAceptar.Focus()
                End If
            Case Else
                ' A key is let through only when SoloNumeros hands back the same code; any other
                ' result sets Handled, so the character never reaches the text box.
                If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, True) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    'eventos LostFocus
    Private Sub CamposDeTextoUS_LostFocus(sender As Object, e As EventArgs) Handles tbUnidadCobertura.LostFocus, tbSuperficieCubrir.LostFocus
        sender.backcolor = Color.White
    End Sub


    'eventos TextChanged
    Private Sub CamposDeTextoUS_TextChanged(sender As Object, e As EventArgs) Handles tbUnidadCobertura.TextChanged, tbSuperficieCubrir.TextChanged
        ' Every edit to either field recalculates at once, so lblResultado always matches what is
        ' currently typed.
        VerificaValoresIntroducidosUS(sender)
    End Sub


    'rutinas que llaman los eventos
    Private Sub VerificaValoresIntroducidosUS(ByRef CuadroDeTexto As TextBox)
        Dim ResUS As Decimal = 0.0
        Dim UnidadCobertura As Decimal = 0.0
        Dim SuperficieCubrir As Decimal = 0.0

        ' Text that is not numeric, such as an empty box while the user is retyping, counts as 0
        ' instead of failing the conversion to Decimal.
        UnidadCobertura = IIf(IsNumeric(tbUnidadCobertura.Text), tbUnidadCobertura.Text, 0)
        SuperficieCubrir = IIf(IsNumeric(tbSuperficieCubrir.Text), tbSuperficieCubrir.Text, 0)
        ' When only one value is zero, it is replaced by 1, so the result follows the other value
        ' alone; for example unit 0 and surface 10 become 1 and 10. When both are zero, nothing is
        ' replaced and the result stays 0.
        If UnidadCobertura = 0 And SuperficieCubrir = 0 Then
            ResUS = 0.0
        Else
            If UnidadCobertura = 0 Then UnidadCobertura = 1
            If SuperficieCubrir = 0 Then SuperficieCubrir = 1
        End If

        ' With Unidad checked, the surface is divided by the coverage per unit; for example 10 /
        ' 2.5 = 4. The non-zero test keeps the division away from zero when both inputs were left
        ' at 0. If neither radio button is checked, ResUS keeps its starting 0.
        If rbtnUnidad.Checked = True AndAlso UnidadCobertura <> 0 Then
            ResUS = SuperficieCubrir / UnidadCobertura
        ElseIf rbtnSuperficie.Checked = True Then
            ResUS = (UnidadCobertura * SuperficieCubrir)
        End If
        ' The Decimal result is rounded to three places and turned into text by implicit
        ' conversion.
        lblResultado.Text = Math.Round(ResUS, 3)

    End Sub

    Private Sub CamposDeTextoSV_GotFocus(sender As Object, e As EventArgs) Handles tbLado1.GotFocus, tbLado2.GotFocus, tbLado3.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.selectall()
    End Sub

    ''' <summary>
    ''' Same key scheme as the unit/surface fields, but Enter moves through the three sides in
    ''' order.
    ''' </summary>
    Private Sub CamposDeTextoSV_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbLado1.KeyPress, tbLado2.KeyPress, tbLado3.KeyPress
        Dim TeclaPresionada As Short = Asc(UCase(e.KeyChar))
        Select Case TeclaPresionada
            Case 27   'presionó ESCAPE
                Me.Hide()
            Case 13   'presionó ENTER
                If sender.name = "tbLado1" Then
                    tbLado2.Focus()
                ElseIf sender.name = "tbLado2" Then
                    tbLado3.Focus()
                ElseIf sender.name = "tbLado3" Then
                    btnAceptar.Focus()
                End If
            Case Else
                If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, True) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub CamposDeTextoSV_LostFocus(sender As Object, e As EventArgs) Handles tbLado1.LostFocus, tbLado2.LostFocus, tbLado3.LostFocus
        sender.backcolor = Color.White
    End Sub

    Private Sub CamposDeTextoSV_TextChanged(sender As Object, e As EventArgs) Handles tbLado1.TextChanged, tbLado2.TextChanged, tbLado3.TextChanged
        VerificaValoresIntroducidosSV(sender)
    End Sub

    Private Sub VerificaValoresIntroducidosSV(ByRef CuadroDeTexto As TextBox)
        Dim ResSV As Decimal = 0.0
        Dim Lado1 As Decimal = 0.0
        Dim Lado2 As Decimal = 0.0
        Dim Lado3 As Decimal = 0.0

        Lado1 = IIf(IsNumeric(tbLado1.Text), tbLado1.Text, 0)
        Lado2 = IIf(IsNumeric(tbLado2.Text), tbLado2.Text, 0)
        Lado3 = IIf(IsNumeric(tbLado3.Text), tbLado3.Text, 0)
        ' Blank or zero sides become 1 unless all three are zero, so one calculation gives a
        ' volume for three sides or an area for two. For example 2, 3 and 0 give 2 × 3 × 1 = 6.
        If Lado1 = 0 And Lado2 = 0 And Lado3 = 0 Then
            ResSV = 0.0
        Else
            If Lado1 = 0 Then Lado1 = 1
            If Lado2 = 0 Then Lado2 = 1
            If Lado3 = 0 Then Lado3 = 1
        End If

        ' When all three sides are zero the product is 0 anyway, matching the value set above.
        ResSV = (Lado1 * Lado2) * Lado3
        lblResultado.Text = Math.Round(ResSV, 3)

    End Sub

    Private Sub CamposDeTextoTAC_GotFocus(sender As Object, e As EventArgs) Handles tbHoras.GotFocus, tbMinutos.GotFocus, tbSegundos.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.selectall()
    End Sub

    Private Sub CamposDeTextoTAC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbHoras.KeyPress, tbMinutos.KeyPress, tbSegundos.KeyPress
        Dim TeclaPresionada As Short = Asc(UCase(e.KeyChar))
        Select Case TeclaPresionada
            Case 27   'presionó ESCAPE
                Me.Hide()
            Case 13   'presionó ENTER
                If sender.name = "tbHoras" Then
                    tbMinutos.Focus()
                ElseIf sender.name = "tbMinutos" Then
                    tbSegundos.Focus()
                ElseIf sender.name = "tbSegundos" Then
                    btnAceptar.Focus()
                End If
            Case Else
                ' This is the only key filter that passes False to SoloNumeros; the other tabs
                ' pass True.
                If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, False) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub CamposDeTextoTAC_LostFocus(sender As Object, e As EventArgs) Handles tbHoras.LostFocus, tbMinutos.LostFocus, tbSegundos.LostFocus
        sender.backcolor = Color.White
    End Sub

    Private Sub CamposDeTextoTAC_TextChanged(sender As Object, e As EventArgs) Handles tbHoras.TextChanged, tbMinutos.TextChanged, tbSegundos.TextChanged
        VerificaValoresIntroducidosTAC(sender)
    End Sub

    ''' <summary>
    ''' Hours, minutes and seconds are combined into decimal hours; MaxLength 2 in the designer
    ''' limits each box to two digits.
    ''' </summary>
    Private Sub VerificaValoresIntroducidosTAC(ByRef CuadroDeTexto As TextBox)
        Dim ResTAC As Decimal = 0.0
        Dim Tiempo1 As Integer = 0
        Dim Tiempo2 As Integer = 0
        Dim Tiempo3 As Integer = 0

        ' Each part is read as a whole Integer, and non-numeric text counts as 0.
        Tiempo1 = IIf(IsNumeric(tbHoras.Text), tbHoras.Text.Trim, 0)
        Tiempo2 = IIf(IsNumeric(tbMinutos.Text), tbMinutos.Text.Trim, 0)
        Tiempo3 = IIf(IsNumeric(tbSegundos.Text), tbSegundos.Text.Trim, 0)

        ' Minutes are divided by 60 and seconds by 3600; for example 1 h 30 min 36 s gives 1 + 0.5
        ' + 0.01 = 1.51, shown rounded to four places.
        ResTAC = Tiempo1
        ResTAC += (Tiempo2 / 60)
        ResTAC += ((Tiempo3 / 60) / 60)
        lblResultado.Text = Math.Round(ResTAC, 4)

    End Sub

    Private Sub CamposDeTextoKAC_GotFocus(sender As Object, e As EventArgs) Handles tbPrecioXKL.GotFocus, tbPrecio.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.selectall()
    End Sub

    Private Sub CamposDeTextoKAC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPrecioXKL.KeyPress, tbPrecio.KeyPress
        Dim TeclaPresionada As Short = Asc(UCase(e.KeyChar))
        Select Case TeclaPresionada
            Case 27   'presionó ESCAPE
                Me.Hide()
            Case 13   'presionó ENTER
                If sender.name = "tbPrecioXKL" Then
                    tbPrecio.Focus()
                ElseIf sender.name = "tbPrecio" Then
                    btnAceptar.Focus()
                End If
            Case Else
                If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, True) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub CamposDeTextoKAC_LostFocus(sender As Object, e As EventArgs) Handles tbPrecio.LostFocus, tbPrecioXKL.LostFocus
        Select Case sender.name
            Case "tbPrecioXKL"
                Call oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
            Case "tbPrecio"
                Call oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
        End Select

        ' Once focus leaves a price field, its background returns to white.
        Call oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    Private Sub CamposDeTextoKAC_TextChanged(sender As Object, e As EventArgs) Handles tbPrecio.TextChanged, tbPrecioXKL.TextChanged
        VerificaValoresIntroducidosKAC(sender)
    End Sub

    ''' <summary>
    ''' The purchase amount is divided by the price per kilo or litre, which gives the quantity that
    ''' amount buys.
    ''' </summary>
    Private Sub VerificaValoresIntroducidosKAC(ByRef CuadroDeTexto As TextBox)
        Dim ResKAC As Decimal = 0.0
        Dim PrecioXKL As Decimal = 0.0
        Dim Precio As Decimal = 0.0

        PrecioXKL = IIf(IsNumeric(tbPrecioXKL.Text), tbPrecioXKL.Text.Trim, 0)
        Precio = IIf(IsNumeric(tbPrecio.Text), tbPrecio.Text.Trim, 0)
        ' When the unit price is not above zero, the division is skipped and the result shows 0;
        ' for example a price of 80 and an amount of 200 give 2.5.
        If PrecioXKL > 0 Then
            ResKAC = (Precio * 1) / PrecioXKL
        End If
        lblResultado.Text = Math.Round(ResKAC, 4)

    End Sub


    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The current tab position is stored so that the next Load reopens this tab.
        SaveSetting("AVI7", "CNFG", "Convertidor", tcConvertidores.SelectedIndex)
        ' tbtSalir is a hidden box that records how the window was left: InicializarCampos puts
        ' "S" in it, and only this button sets "A".
        tbtSalir.Text = "A"
        ' The window is hidden and closed (Mono re-enables the windows a modal dialog disabled only
        ' when it closes); closed from ShowDialog, the form instance and its values remain in memory.
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmConvertidor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        InicializarCampos()

        ' Each setting comes back as "1" or "0" and converts to True or False; when a setting is
        ' missing, the "1" default keeps that tab shown.
        PestañaUS = GetSetting("AVI7", "CNFG", "ConvUS", "1")
        PestañaSV = GetSetting("AVI7", "CNFG", "ConvSV", "1")
        PestañaTC = GetSetting("AVI7", "CNFG", "ConvTC", "1")
        PestañaKLI = GetSetting("AVI7", "CNFG", "ConvKLI", "1")

        ' Tabs are added or removed before the saved index is applied, because that index is a
        ' position among the tabs that are present.
        ConfiguraPestañasVisibles()

        tcConvertidores.SelectedIndex = GetSetting("AVI7", "CNFG", "Convertidor", "0")
        ColocarFoco()

    End Sub


    ''' <summary>
    ''' A tab is hidden by detaching it from tcConvertidores and shown by attaching it again; the
    ''' menu ticks are then set to match the flags.
    ''' </summary>
    Private Sub ConfiguraPestañasVisibles()
        If PestañaUS = True Then
            ' Assigning Parent puts the page in the control's collection; a page that was detached
            ' and then reattached goes after the others.
            tpUS.Parent = tcConvertidores
        Else
            tpUS.Parent = Nothing
        End If
        If PestañaSV = True Then
            tpSV.Parent = tcConvertidores
        Else
            tpSV.Parent = Nothing
        End If
        If PestañaTC = True Then
            tpTC.Parent = tcConvertidores
        Else
            tpTC.Parent = Nothing
        End If
        If PestañaKLI = True Then
            tpKLI.Parent = tcConvertidores
        Else
            tpKLI.Parent = Nothing
        End If

        tsmiUS.Checked = PestañaUS
        tsmiSV.Checked = PestañaSV
        tsmiTC.Checked = PestañaTC
        tsmiKLI.Checked = PestañaKLI
    End Sub

    ''' <summary>
    ''' lblResultado is cleared last, because each text reset above fires its TextChanged
    ''' recalculation, and this final write replaces whatever those wrote.
    ''' </summary>
    Private Sub InicializarCampos()
        tbtSalir.Text = "S"
        tbUnidadCobertura.Text = "0.000"
        tbSuperficieCubrir.Text = "0.000"
        tbLado1.Text = "0.000"
        tbLado2.Text = "0.000"
        tbLado3.Text = "0.000"
        tbHoras.Text = "00"
        tbMinutos.Text = "00"
        tbSegundos.Text = "00"
        tbPrecioXKL.Text = "0.00"
        tbPrecio.Text = "0.00"
        lblResultado.Text = "0.000"
    End Sub

    ''' <summary>
    ''' Each tab switch clears the inputs and then places the cursor for the tab now selected.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles tcConvertidores.Selected
        InicializarCampos()
        ColocarFoco()
    End Sub

    ''' <summary>
    ''' Focus goes to the first field of the page now selected, wherever that page stands among the
    ''' tabs shown.
    ''' </summary>
    Private Sub ColocarFoco()
        Select Case tcConvertidores.SelectedIndex
            Case tcConvertidores.TabPages.IndexOf(tpUS)
                tbUnidadCobertura.Focus()
            Case tcConvertidores.TabPages.IndexOf(tpSV)
                tbLado1.Focus()
            Case tcConvertidores.TabPages.IndexOf(tpTC)
                tbHoras.Focus()
            Case tcConvertidores.TabPages.IndexOf(tpKLI)
                tbPrecioXKL.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' CheckOnClick has already flipped Checked before this runs, so the tab is shown or hidden to
    ''' match the new tick, and that choice is saved for the next Load.
    ''' </summary>
    Private Sub tsmiUS_Click(sender As Object, e As EventArgs) Handles tsmiUS.Click
        If tsmiUS.Checked = True Then
            tpUS.Parent = tcConvertidores
        Else
            tpUS.Parent = Nothing
        End If
        SaveSetting("AVI7", "CNFG", "ConvUS", IIf(tsmiUS.Checked = True, "1", "0"))
    End Sub


    Private Sub tsmiSV_Click(sender As Object, e As EventArgs) Handles tsmiSV.Click
        If tsmiSV.Checked = True Then
            tpSV.Parent = tcConvertidores
        Else
            tpSV.Parent = Nothing
        End If
        SaveSetting("AVI7", "CNFG", "ConvSV", IIf(tsmiSV.Checked = True, "1", "0"))
    End Sub

    Private Sub tsmiTC_Click(sender As Object, e As EventArgs) Handles tsmiTC.Click
        If tsmiTC.Checked = True Then
            tpTC.Parent = tcConvertidores
        Else
            tpTC.Parent = Nothing
        End If
        SaveSetting("AVI7", "CNFG", "ConvTC", IIf(tsmiTC.Checked = True, "1", "0"))
    End Sub

    Private Sub tsmiKLI_Click(sender As Object, e As EventArgs) Handles tsmiKLI.Click
        If tsmiKLI.Checked = True Then
            tpKLI.Parent = tcConvertidores
        Else
            tpKLI.Parent = Nothing
        End If
        SaveSetting("AVI7", "CNFG", "ConvKLI", IIf(tsmiKLI.Checked = True, "1", "0"))
    End Sub

    Private Sub frmConvertidor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so the form sees keys before its controls, and Escape hides the window
        ' from any control.
        Dim TeclaPresionada As Short = Asc(e.KeyChar)
        Select Case TeclaPresionada
            Case 27
                Me.Hide()
                Me.Close()
        End Select
    End Sub
End Class
