Imports clsProcGenerales.clsProcGenerales

Public Class frmCapturarCantidad

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales()
    ''' <summary>
    ''' Holds both the incoming value, read by Load, and the value written by btnAceptarClick;
    ''' non-numeric text is stored as 0.
    ''' </summary>
    Private pCantidad As Decimal = 0

    Public Property Cantidad() As Decimal

        Get
            Return pCantidad
        End Get

        Set(value As Decimal)
            pCantidad = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Highlights the box and selects all its text so the first keystroke replaces the shown value;
    ''' DoEvents forces the repaint at once.
    ''' </summary>
    Private Sub tbCantidad_GotFocus(sender As Object, e As EventArgs) Handles tbCantidad.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        sender.select()
        sender.selectall()
        sender.refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Enter accepts, Backspace passes, a second decimal point is rejected (with 12.5 in the box,
    ''' typing . is suppressed), and other keys stay only when SoloNumeros returns the same code.
    ''' </summary>
    Private Sub tbCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCantidad.KeyPress
        Dim Valor As Decimal, KeyAscii As Short

        KeyAscii = Asc(UCase(e.KeyChar))
        If IsNumeric(tbCantidad.Text) Then Valor = CDec(tbCantidad.Text)
        If KeyAscii = 13 Then
            btnAceptarClick()
        ElseIf KeyAscii = 8 Then
        Else
            If KeyAscii = 46 Then
                If tbCantidad.Text.Trim.Count(Function(c As Char) c = "."c) > 0 Then
                    e.Handled = True
                ElseIf KeyAscii <> oProcGenerales.SoloNumeros(KeyAscii, True) Then
                    e.Handled = True
                End If
            ElseIf KeyAscii <> oProcGenerales.SoloNumeros(KeyAscii, True) Then
                e.Handled = True
            End If
        End If
        ' Enter and Escape are always swallowed here, so neither reaches the text box, even after
        ' Enter has accepted.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True 'Ignora enter
        End If
    End Sub

    Private Sub frmCapturarCantidad_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Prefills only positive values; 1234.5 shows as 1,234.50, with two to six decimals.
        If pCantidad > 0 Then
            tbCantidad.Text = Format(pCantidad, "###,###,##0.00####")
            tbCantidad.Select()
            tbCantidad.Focus()
        End If
    End Sub

    Private Sub tbCantidad_LostFocus(sender As Object, e As EventArgs) Handles tbCantidad.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    ''' <summary>
    ''' Empty or non-numeric text yields 0; the dialog hides and closes (Mono re-enables its owner only
    ''' when a modal dialog closes), and Cantidad stays readable, as closing a dialog does not dispose it.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim Cantidad As Decimal = 0

        If IsNumeric(tbCantidad.Text) Then Cantidad = CDec(tbCantidad.Text)
        pCantidad = Cantidad

        Me.Hide()
        Me.Close()
    End Sub
End Class
