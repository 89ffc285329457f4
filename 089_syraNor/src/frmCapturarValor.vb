' Shows a small input form that collects one number, either a quantity or a money or discount
' amount, and returns it through ValorEstablecido. The caller sets SeleccionDeIngreso,
' ValorEstablecido, ValorMinimo and ValorMaximo before the form loads. Load shows the starting
' value with 3 decimals for "C" and 2 for the other modes. Accepting checks the value against the
' limits, stores it and hides the form. The hidden tbSalir text box holds the exit state, "A" for
' accepted and "S" for cancelled, and Closing reads it to zero the result on cancel.
Imports System.ComponentModel

Public Class frmCapturarValor

    '------------------------------------------------------------------------------
    'Variables de Propiedades de salidas
    '------------------------------------------------------------------------------
    Private pSeleccionDeIngreso As String = ""
    ''' <summary>
    ''' Typed Decimal while the public properties take Object, so assigned values are converted
    ''' implicitly; a "C" result is stored here already rounded to a whole number.
    ''' </summary>
    Private pValorEstablecido As Decimal = 0
    Private pValorMinimo As Decimal = 0
    Private pValorMaximo As Decimal = 0
    '------------------------------------------------------------------------------
    'Variables de Trabajo
    '------------------------------------------------------------------------------
    Private Cargando As Boolean = True

    ''' <summary>
    ''' Expects "C", "P", "V", "P%" or "P$"; any other code leaves the title and text box unset but
    ''' the limit checks still run.
    ''' </summary>
    Public WriteOnly Property SeleccionDeIngreso() As String
        Set(ByVal Value As String)
            pSeleccionDeIngreso = Value
        End Set
    End Property
    Public Property ValorEstablecido() As Object
        Get
            Return pValorEstablecido
        End Get
        Set(ByVal Value As Object)
            pValorEstablecido = Value
        End Set
    End Property
    Public WriteOnly Property ValorMinimo() As Object
        Set(ByVal Value As Object)
            pValorMinimo = Value
        End Set
    End Property
    Public WriteOnly Property ValorMaximo() As Object
        Set(ByVal Value As Object)
            pValorMaximo = Value
        End Set
    End Property

    ''' <summary>
    ''' KeyPreview lets the form's KeyDown see Escape even while tbValor has focus.
    ''' </summary>
    Private Sub frmCapturaValor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True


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
        ' Starts in the cancelled state, so closing the window any way other than accepting
        ' returns 0.
        tbSalir.Text = "S"

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim tValorIngresado As Decimal = 0
        Dim tValorMinimo As Decimal = 0
        Dim tValorMaximo As Decimal = 0
        Dim tCantidadIngresadaEntero As Integer = 0
        Dim tValorIngresadoDecimal As Decimal = 0

        ' Text that is not numeric, including an empty box, counts as 0, so it passes only when
        ' the minimum is 0 or below.
        If IsNumeric(tbValor.Text) Then tValorIngresado = tbValor.Text
        If IsNumeric(pValorMinimo) Then tValorMinimo = pValorMinimo
        If IsNumeric(pValorMaximo) Then tValorMaximo = pValorMaximo
        If tValorIngresado < tValorMinimo Then
            If pSeleccionDeIngreso = "C" Then
                MsgBox("No puede ingresar un valor menor a [" & Format(tValorMinimo, "###,###,###,##0.000") & "]")
                tbValor.Text = Format(tValorMinimo, "###,###,###,##0.000")
            Else
                MsgBox("No puede ingresar un valor menor a [" & Format(tValorMinimo, "###,###,###,##0.00") & "]")
                tbValor.Text = Format(tValorMinimo, "###,###,###,##0.00")
            End If
            ' Selection must follow the text assignment, because the TextChanged handler has just
            ' moved the caret to the end.
            tbValor.SelectAll()
            Exit Sub
        End If
        ' A maximum of 0 means no upper limit; for example, with a maximum of 0 an entry of 999 is
        ' accepted.
        If tValorMaximo > 0 Then
            If tValorIngresado > tValorMaximo Then
                If pSeleccionDeIngreso = "C" Then
                    MsgBox("No puede ingresar un valor mayor a [" & Format(tValorMaximo, "###,###,###,##0.000") & "]")
                    tbValor.Text = Format(tValorMaximo, "###,###,###,##0.000")
                Else
                    MsgBox("No puede ingresar un valor mayor a [" & Format(tValorMaximo, "###,###,###,##0.00") & "]")
                    tbValor.Text = Format(tValorMaximo, "###,###,###,##0.00")
                End If
                tbValor.SelectAll()
                Exit Sub
            End If
        End If

        If pSeleccionDeIngreso = "C" Then
            ' Convert.ToInt32 rounds to even, so 2.5 becomes 2 and 3.5 becomes 4.
            If IsNumeric(tbValor.Text) Then tCantidadIngresadaEntero = Convert.ToInt32(tValorIngresado)
        Else
            If IsNumeric(tbValor.Text) Then tValorIngresadoDecimal = tValorIngresado
        End If
        tbSalir.Text = "A"
        If pSeleccionDeIngreso = "C" Then
            pValorEstablecido = tCantidadIngresadaEntero
        Else
            pValorEstablecido = tValorIngresadoDecimal
        End If
        ' Hides the form instead of closing it, leaving the caller able to read ValorEstablecido.
        Me.Hide()

    End Sub

    Private Sub tbValor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.TextChanged
        ' Places the caret after the last character on every change, including the formatting done
        ' in Load.
        tbValor.Select(tbValor.Text.Length, 0)
    End Sub

    Private Sub tbValor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.GotFocus
        Try
            tbValor.BackColor = Color.Yellow
        Catch exc As Exception

        End Try
    End Sub

    Private Sub tbValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbValor.LostFocus
        Try
            tbValor.BackColor = SystemColors.Control
        Catch exc As Exception

        End Try
    End Sub

    Private Sub tbValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbValor.KeyPress
        Dim NumASCII As Short

        ' Converts to upper case first, so letter keys are compared by their capital code.
        NumASCII = Asc(UCase(e.KeyChar))

        Select Case NumASCII
            ' Escape is left unhandled here; the form's KeyDown does the cancel through
            ' KeyPreview.
            Case 27
                Exit Sub
            Case 13
                ' Enter runs the same validation as the accept button.
                btnAceptar_Click(sender, e)
                Exit Sub
        End Select
        If pSeleccionDeIngreso = "C" Then
            ' Keeps the key only when SoloNumeros returns it unchanged; "C" passes False and the
            ' other modes pass True.
            If NumASCII = oProcGenerales.SoloNumeros(NumASCII, False) Then
            Else
                e.Handled = True
            End If
        Else
            If NumASCII = oProcGenerales.SoloNumeros(NumASCII, True) Then
            Else
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub frmCapturaValor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            tbSalir.Text = "S"
            Me.ValorEstablecido = 0
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Runs on any close, so a closed form returns 0 unless btnAceptar_Click already set tbSalir to
    ''' "A".
    ''' </summary>
    Private Sub frmCapturaValor_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        If tbSalir.Text = "S" Then
            Me.ValorEstablecido = 0
        End If

    End Sub

End Class
