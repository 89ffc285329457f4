' A user control that takes one numeric entry (a quantity, price, value or discount), shows it
' pre-filled from ValorEstablecido, and checks it against a minimum and an optional maximum. The
' host sets SeleccionDeIngreso, the limits and the starting value before Load. Load uses them once
' to pick the title and the display format. Enter or the accept button validates the entry, stores
' the result, hides the control and raises SalirDelControl. Escape stores zero and raises the same
' event, so the handler reads Salir ("A" when accepted, "S" otherwise) to tell the two apart.
Option Strict On
Imports clsProcGenerales
Public Class ucCapturarValor

   Public Event SalirDelControl()

   ''' <summary>
   ''' "C" means a quantity, shown with three decimals and stored as a whole number. Every other
   ''' mode is treated as a two-decimal amount during validation.
   ''' </summary>
   Private pSeleccionDeIngreso As String = ""
   Private pValorEstablecido As Decimal = 0
   Private pValorMinimo As Decimal = 0
   ''' <summary>
   ''' Zero means there is no upper limit, because the maximum is only checked when it is positive.
   ''' </summary>
   Private pValorMaximo As Decimal = 0
   Private pSalir As String = ""


   Private Cargando As Boolean = True
   Public WriteOnly Property SeleccionDeIngreso() As String
      Set(ByVal value As String)
         pSeleccionDeIngreso = value
      End Set
   End Property
   ''' <summary>
   ''' The setter converts with CDec, so it accepts numbers or numeric strings. The getter returns
   ''' the Decimal boxed as Object.
   ''' </summary>
   Public Property ValorEstablecido() As Object
      Get
         Return pValorEstablecido
      End Get
      Set(ByVal value As Object)
         pValorEstablecido = CDec(value)
      End Set
   End Property
   Public WriteOnly Property ValorMinimo() As Object
      Set(ByVal value As Object)
         pValorMinimo = CDec(value)
      End Set
   End Property
   Public WriteOnly Property ValorMaximo() As Object
      Set(ByVal value As Object)
         pValorMaximo = CDec(value)
      End Set
   End Property

   Public ReadOnly Property Salir() As String
      Get
         Return pSalir
      End Get
   End Property


   Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
      Dim Valor, ValorMinimo, ValorMaximo As Decimal
      Dim vValor As Integer
      Dim vValorD As Decimal
      Valor = 0
      ValorMinimo = 0
      ValorMaximo = 0
      vValorD = 0
      vValor = 0
      ' Empty or non-numeric text counts as 0, so it is rejected whenever the minimum is positive.
      If IsNumeric(tbValor.Text) Then
         Valor = CDec(tbValor.Text)
      End If
      If IsNumeric(pValorMinimo) Then
         ValorMinimo = pValorMinimo
      End If
      If IsNumeric(pValorMaximo) Then
         ValorMaximo = pValorMaximo
      End If

      ' Example: with a minimum of 1 in mode "C", an entry of 0.5 shows the message and resets the
      ' text to "1.000". The text is then selected so the next keystroke replaces it.
      If Valor < ValorMinimo Then
         If pSeleccionDeIngreso = "C" Then
            MsgBox("No puede ingresar un valor menor a [" & Format(ValorMinimo, "###,###,###,##0.000") & "]")
            tbValor.Text = Format(ValorMinimo, "###,###,###,##0.000")
         Else
            MsgBox("No puede ingresar un valor menor a [" & Format(ValorMinimo, "$###,###,###,##0.00") & "]")
            tbValor.Text = Format(ValorMinimo, "###,###,###,##0.00")
         End If
         tbValor.SelectAll()
         Exit Sub
      End If
      If ValorMaximo > 0 Then
         If Valor > ValorMaximo Then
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

      ' Convert.ToInt32 rounds to the nearest integer with ties to even, so 2.5 becomes 2 and 3.5
      ' becomes 4.
      If pSeleccionDeIngreso = "C" Then
         If IsNumeric(tbValor.Text) Then
            vValor = Convert.ToInt32(Valor)
         End If
      Else
         If IsNumeric(tbValor.Text) Then
            vValorD = Valor
         End If
      End If
      ' The outcome is stored before the event is raised, so the SalirDelControl handler already
      ' sees Salir "A" and the new value.
      pSalir = "A"
      If pSeleccionDeIngreso = "C" Then
         pValorEstablecido = vValor
      Else
         pValorEstablecido = vValorD
      End If

      Me.Hide()
      RaiseEvent SalirDelControl()
   End Sub

   Private Sub tbValor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.GotFocus
      Try
         tbValor.BackColor = Color.Yellow
      Catch ex As Exception
         Exit Sub
      End Try
   End Sub

   Private Sub tbValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbValor.KeyPress
      ' Escape (27) does nothing here because tbValor_KeyDown handles it. Enter runs the same
      ' validation as the accept button.
      Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
      Select Case KeyAscii
         Case 27 '***** ESCAPE
         Case 13 '***** Enter
            btnAceptar_Click(sender, e)
         Case Else
            If pSeleccionDeIngreso = "C" Then
               ' A keystroke is kept only when SoloNumeros returns it unchanged. The other modes
               ' pass True as the second argument.
               If KeyAscii = oProcGenerales.SoloNumeros(KeyAscii) Then
               Else
                  e.Handled = True
               End If
            Else
               If KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True) Then
               Else
                  e.Handled = True
               End If
            End If
            End Select
   End Sub

   Private Sub tbValor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbValor.KeyDown
      ' Unlike accepting, this path does not hide the control. It only sets the result to 0 and
      ' raises the event.
      If e.KeyCode = Windows.Forms.Keys.Escape Then
         pSalir = "S"
         ValorEstablecido = 0
         RaiseEvent SalirDelControl()
      End If
   End Sub

   Private Sub ucCapturarValor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
         If pSeleccionDeIngreso = "C" Then
            lblTitulo.Text = "Ingrese cantidad"
            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.000")
         ElseIf pSeleccionDeIngreso = "P" Then
            lblTitulo.Text = "Ingrese precio"
            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
         ElseIf pSeleccionDeIngreso = "V" Then
            lblTitulo.Text = "Ingrese valor"
            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
         ElseIf pSeleccionDeIngreso = "P%" Then
            lblTitulo.Text = "Ingrese % Descuento"
            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
         ElseIf pSeleccionDeIngreso = "P$" Then
            lblTitulo.Text = "Ingrese $ Descuento"
            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.00")
         End If
         Cargando = False
         ' Salir defaults to "S", so leaving without accepting reads as not accepted.
         pSalir = "S"
      Catch ex As Exception
         Exit Sub
      End Try
   End Sub
   Private Sub tbValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.LostFocus
      Try
         tbValor.BackColor = SystemColors.Control
      Catch ex As Exception
         Exit Sub
      End Try
   End Sub
   Private Sub tbValor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.TextChanged
      Try
         ' This keeps the caret at the end after every change. When the validation code resets the
         ' text, the SelectAll that follows replaces this caret position.
         tbValor.Select(tbValor.Text.Length, 0)
      Catch ex As Exception
         Exit Sub
      End Try
   End Sub
End Class
