''' <summary>
''' Lets the user enter a value to restore to, checks it against bounds set by the caller and
''' reports the outcome through the SalirDelControl event. The caller sets SeleccionDeIngreso,
''' ValorEstablecido and the bounds before Load, which shows ValorEstablecido formatted by mode and
''' marks the exit as "S". Enter or the accept button validates the value; on success it stores the
''' value, sets Salir to "A", hides the control and raises the event. Escape sets Salir to "S" and
''' ValorEstablecido to 0, then raises the event.
''' </summary>
Public Class ucRestaurarValor
    Public Event SalirDelControl()
    ''' <summary>
    ''' Mode code. "C" gives three decimals and a whole-number result. Load also formats "P", "V",
    ''' "P%" and "P$" with two decimals, and validation treats every non-"C" value alike.
    ''' </summary>
    Private pSeleccionDeIngreso As String = ""
    Public WriteOnly Property SeleccionDeIngreso() As String
        Set(ByVal Value As String)
            pSeleccionDeIngreso = Value
        End Set
    End Property
    Private pValorEstablecido As Decimal = 0
    Public Property ValorEstablecido()
        Get
            Return pValorEstablecido
        End Get
        Set(ByVal Value)
            pValorEstablecido = Value
        End Set
    End Property
    Private pValorMinimo As Decimal = 0
    Public WriteOnly Property ValorMinimo()
        Set(ByVal Value)
            pValorMinimo = Value
        End Set
    End Property
    ''' <summary>
    ''' Upper bound. A value of 0 turns off the upper check in btnAceptar_Click.
    ''' </summary>
    Private pValorMaximo As Decimal = 0
    Public WriteOnly Property ValorMaximo()
        Set(ByVal Value)
            pValorMaximo = Value
        End Set
    End Property
    ''' <summary>
    ''' Exit state for the event handler: "A" after a valid accept, "S" after Load or Escape.
    ''' </summary>
    Private pSalir As String = ""
    Public ReadOnly Property Salir() As String
        Get
            Return pSalir
        End Get
    End Property

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim ValorIngresado As Decimal = 0
        Dim ValorMinimo As Decimal = 0
        Dim ValorMaximo As Decimal = 0
        Dim ValorNumerico As Decimal = 0
        Dim iValorEstablecido As Integer = 0
        ' Non-numeric text leaves ValorIngresado at 0, so it is checked as 0. For example, empty
        ' text with a minimum of 0 is accepted as 0.
        If IsNumeric(tbValor.Text) = True Then
            ValorIngresado = tbValor.Text
        End If
        If IsNumeric(pValorMinimo) = True Then
            ValorMinimo = pValorMinimo
        End If
        If IsNumeric(pValorMaximo) = True Then
            ValorMaximo = pValorMaximo
        End If

        If ValorIngresado < ValorMinimo Then
            If pSeleccionDeIngreso = "C" Then
                MsgBox("No puede ingresar un valor menor a [" & Format(ValorMinimo, "###,###,###,##0.000") & "]")
                tbValor.Text = Format(ValorMinimo, "###,###,###,##0.000")
            Else
                MsgBox("No puede ingresar un valor menor a [" & Format(ValorMinimo, "$###,###,###,##0.00") & "]")
                tbValor.Text = Format(ValorMinimo, "###,###,###,##0.00")
            End If
            ' The box is reset to the bound and selected so the user can retype. Nothing is stored
            ' and no event is raised.
            tbValor.SelectAll()
            Exit Sub
        End If
        ' With a maximum of 100, entering 150 shows the message and resets the box to the maximum.
        ' With a maximum of 0, any value at or above the minimum passes.
        If ValorMaximo > 0 Then
            If ValorIngresado > ValorMaximo Then
                If pSeleccionDeIngreso = "C" Then
                    MsgBox("No puede ingresar un valor mayor a [" & Format(ValorMaximo, "###,###,###,##0.000") & "]")
                    tbValor.Text = Format(ValorMaximo, "###,###,###,##0.000")
                Else
                    MsgBox("No puede ingresar un valor mayor a [" & Format(ValorMaximo, "$###,###,###,##0.00") & "]")
                    tbValor.Text = Format(ValorMaximo, "###,###,###,##0.00")
                End If
                tbValor.SelectAll()
                Exit Sub
            End If
        End If

        If pSeleccionDeIngreso = "C" Then
            If IsNumeric(tbValor.Text) = True Then
                ' Assigning the Decimal to an Integer rounds to the nearest whole number, with
                ' halves going to the even number, so 2.5 becomes 2 and 3.5 becomes 4.
                iValorEstablecido = ValorIngresado
            End If
        Else
            If IsNumeric(tbValor.Text) = True Then
                ValorNumerico = ValorIngresado
            End If
        End If
        pSalir = "A"
        If pSeleccionDeIngreso = "C" Then
            pValorEstablecido = iValorEstablecido
        Else
            pValorEstablecido = ValorNumerico
        End If
        ' The value and Salir are set before the event is raised, so handlers read the accepted
        ' result.
        Me.Hide()
        RaiseEvent SalirDelControl()
    End Sub

    Private Sub tbValor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.GotFocus
        Try
            ' Highlights the box while it has focus. tbValor_LostFocus restores the system control
            ' color.
            Me.tbValor.BackColor = Color.Yellow
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbValor.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        ' Escape is ignored here because tbValor_KeyDown handles it.
        If KeyAscii = System.Windows.Forms.Keys.Escape Then
        ElseIf KeyAscii = System.Windows.Forms.Keys.Return Then
            Call btnAceptar_Click(sender, e)
        Else
            If pSeleccionDeIngreso = "C" Then
                ' A keystroke is kept only when SoloNumeros returns the same code. Its second
                ' argument differs between mode "C" and the other modes.
                If KeyAscii = mdlDefinicionesGlobales.oProcGenerales.SoloNumeros(KeyAscii, False) Then
                Else
                    e.Handled = True
                End If
            Else
                If KeyAscii = mdlDefinicionesGlobales.oProcGenerales.SoloNumeros(KeyAscii, True) Then
                Else
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub tbValor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbValor.KeyDown
        If e.KeyCode = Keys.Escape Then
            pSalir = "S"
            ' Unlike the accept path, Escape does not hide the control.
            Me.ValorEstablecido = 0
            RaiseEvent SalirDelControl()
        End If
    End Sub

    Dim Cargando As Boolean = True
    Private Sub ucRestaurarValor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblTitulo.Text = "Restaurando a"
        If pSeleccionDeIngreso = "C" Then
            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.000")
        Else
            If pSeleccionDeIngreso = "P" Then
                tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
            Else
                If pSeleccionDeIngreso = "V" Then
                    tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
                Else
                    If pSeleccionDeIngreso = "P%" Then
                        tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
                    Else
                        If pSeleccionDeIngreso = "P$" Then
                            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
                        End If
                    End If
                End If
            End If
        End If
        Me.Cargando = False
        ' Salir starts as "S", so leaving without a valid accept reads as cancelled.
        pSalir = "S"
    End Sub

    Private Sub tbValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.LostFocus
        Try
            Me.tbValor.BackColor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbValor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.TextChanged
        ' Moves the caret to the end after every change, including the text set during Load.
        tbValor.Select(tbValor.Text.Length, 0)
    End Sub

End Class
