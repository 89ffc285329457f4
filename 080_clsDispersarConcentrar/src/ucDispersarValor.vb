Option Explicit On
Imports clsProcGenerales.ClsProcGenerales

Public Class ucDispersarValor
#Region "Definición de eventos"
    ''' <summary>
    ''' Raised both when the entry is accepted and when Escape is pressed, so listeners read Salir
    ''' to tell the two apart: "A" after acceptance, "S" after cancelling.
    ''' </summary>
    Public Event SalirDelControl()

#End Region

    ''' <summary>
    ''' With "X", keys are filtered through SoloNumeros(sChar, False); any other value makes them go
    ''' through SoloNumeros(sChar, True).
    ''' </summary>
    Dim pSeleccionDeIngreso As String = "X"

    ''' <summary>
    ''' Seeds tbValor when the control loads and receives the accepted quantity when Aceptar
    ''' succeeds.
    ''' </summary>
    Dim pValorEstablecido As Decimal = 0
    Dim pValorMinimo As Decimal = 0
    ''' <summary>
    ''' A maximum of zero turns off the upper check, because btnAceptar_Click tests it only when it
    ''' is greater than zero.
    ''' </summary>
    Dim pValorMaximo As Decimal = 0

    Dim pValorDispersion As Decimal = 0

#Region "Setea Propiedades públicas del control"
    Public WriteOnly Property SeleccionDeIngreso As String
        Set(value As String)
            pSeleccionDeIngreso = value
        End Set
    End Property
#End Region

#Region "Lee Propiedades públicas del control"
    ''' <summary>
    ''' Untyped, so it is Object; assigned values are converted implicitly when stored in the
    ''' Decimal field.
    ''' </summary>
    Public Property ValorEstablecido
        Get
            Return pValorEstablecido
        End Get
        Set(value)
            pValorEstablecido = value
        End Set
    End Property

    Public WriteOnly Property ValorMinimo
        Set(value)
            pValorMinimo = value
        End Set
    End Property

    Public WriteOnly Property ValorMaximo
        Set(value)
            pValorMaximo = value
        End Set
    End Property

    Public Property ValorDispersion
        Get
            Return pValorDispersion
        End Get
        Set(value)
            pValorDispersion = value
        End Set
    End Property

    ''' <summary>
    ''' Stays "" until Load sets "S"; only a successful Aceptar changes it to "A".
    ''' </summary>
    Dim pSalir As String = ""
    Public ReadOnly Property Salir() As String
        Get
            Return pSalir
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The checks run in order (minimum, maximum, parts) and only the first failure is reported.
    ''' Non-numeric text counts as 0. For example, with minimum 1, maximum 10 and "12" typed, the
    ''' maximum message appears and the box is reset to "10.000".
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim Valor As Decimal = 0
        Dim ValorMinimo As Decimal = 0
        Dim ValorMaximo As Decimal = 0
        Dim ValorDispersar As Decimal = 0

        If IsNumeric(tbValor.Text) Then
            Valor = tbValor.Text
        End If
        If IsNumeric(pValorMinimo) Then
            ValorMinimo = pValorMinimo
        End If

        If IsNumeric(pValorMaximo) Then
            ValorMaximo = pValorMaximo
        End If

        If IsNumeric(tbDispersarEn.Text) Then
            ValorDispersar = tbDispersarEn.Text
        End If

        'VALIDO SI EL VALOR CUMPLE CON EL VALOR MINIMO
        If Valor < ValorMinimo Then
            MsgBox("No puede ingresar un valor menor a [" & Format(ValorMinimo, "###,###,###,##0.000") & "]", MsgBoxStyle.Exclamation, "ERROR VALOR MINIMO")

            tbValor.Text = Format(ValorMinimo, "###,###,###,##0.000")
            tbValor.Select()
            tbValor.Focus()

        ElseIf (ValorMaximo > 0 AndAlso Valor > ValorMaximo) Then
            'Hay Valor máximo y el ingresado lo supera
            MsgBox("No puede ingresar un valor mayor a [" & Format(ValorMaximo, "###,###,###,##0.000") & "]", MsgBoxStyle.Exclamation, "ERROR VALOR MAXIMO")

            tbValor.Text = Format(ValorMaximo, "###,###,###,##0.000")
            tbValor.Select()
            tbValor.Focus()

        ElseIf ValorDispersar < 2 Then
            MsgBox("No puede ingresar un valor de dispersión menor a [2]", MsgBoxStyle.Exclamation, "ERROR VALOR DISPERSION")

            tbValor.Select()
            tbDispersarEn.Focus()
        Else
            ' The values are stored before Hide and the event, so handlers of SalirDelControl read
            ' the final values.
            pSalir = "A"
            pValorEstablecido = Valor
            pValorDispersion = ValorDispersar
            Me.Hide()
            RaiseEvent SalirDelControl()
        End If
    End Sub

    Private Sub CamposNumericos_GotFocus(sender As Object, e As EventArgs) Handles tbValor.GotFocus, tbDispersarEn.GotFocus
        Try
            sender.BackColor = Color.Yellow
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Escape (27) is ignored here because KeyDown handles it. Enter (13) runs the same validation
    ''' as the button. Any other key is kept only when SoloNumeros returns the same code.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbValor.KeyPress, tbDispersarEn.KeyPress
        Dim sChar As Short
        sChar = Asc(UCase(e.KeyChar))

        If sChar = 27 Then
            Exit Sub
        End If

        If sChar = 13 Then
            Me.btnAceptar_Click(sender, e)
            Exit Sub
        End If

        If pSeleccionDeIngreso = "X" Then
            If Not (sChar = oProcGenerales.SoloNumeros(sChar, False)) Then
                e.Handled = True
                Exit Sub
            End If
        Else
            If Not (sChar = oProcGenerales.SoloNumeros(sChar, True)) Then
                e.Handled = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zeroes both values but, unlike acceptance, leaves the control visible.
    ''' </summary>
    Private Sub CamposNumericos_KeyDown(sender As Object, e As KeyEventArgs) Handles tbValor.KeyDown, tbDispersarEn.KeyDown
        If e.KeyCode = Keys.Escape Then
            pSalir = "S"

            ValorEstablecido = 0
            ValorDispersion = 0

            RaiseEvent SalirDelControl()
        End If
    End Sub

    ''' <summary>
    ''' Starting at "S" means the control reads as cancelled until the user accepts. Exceptions are
    ''' swallowed, so a bad value leaves the boxes as they were.
    ''' </summary>
    Private Sub ucDispersarValor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pSalir = "S"

        Try
            tbValor.Text = Format(pValorEstablecido, "###,###,###,##0.000")
            tbDispersarEn.Text = pValorDispersion

            tbValor.Select()
            tbValor.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CamposNumericos_LostFocus(sender As Object, e As EventArgs) Handles tbValor.LostFocus, tbDispersarEn.LostFocus
        Try
            sender.BackColor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The result is recalculated on every keystroke in either box. A conversion error inside
    ''' ObtenerResultado is caught here, so tbResultado is cleared.
    ''' </summary>
    Private Sub CamposNumericos_TextChanged(sender As Object, e As EventArgs) Handles tbValor.TextChanged, tbDispersarEn.TextChanged
        Dim TotalCantidadPorValor As Integer = 0
        Try
            sender.Select(sender.Text.Length, 0)

            TotalCantidadPorValor = ObtenerResultado()
            tbResultado.Text = Format(TotalCantidadPorValor, "###,###,###,##0")
        Catch ex As Exception
            tbResultado.Text = ""

        End Try
    End Sub

    ''' <summary>
    ''' The text is converted to Integer, which rounds. "2.5" becomes 2, so "2.5" and "3" show 6,
    ''' while Aceptar stores 2.5. Values beyond the Integer range throw.
    ''' </summary>
    Private Function ObtenerResultado() As Integer
        Dim TotalCantidadDispersar As Integer = 0
        Dim TotalValorDispersar As Integer = 0

        If IsNumeric(tbValor.Text) Then
            TotalCantidadDispersar = tbValor.Text
        End If

        If IsNumeric(tbDispersarEn.Text) Then
            TotalValorDispersar = tbDispersarEn.Text
        End If

        ObtenerResultado = TotalCantidadDispersar * TotalValorDispersar
    End Function
End Class
