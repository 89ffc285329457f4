Imports clsProcGenerales.clsProcGenerales

Public Class frmCapturarPrecio

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales()
    ''' <summary>
    ''' Holds the incoming price, read by Load, and the value written by btnAceptarClick;
    ''' non-numeric text is stored as 0.
    ''' </summary>
    Private pPrecio As Decimal = 0

    Public Property Precio() As Decimal

        Get
            Return pPrecio
        End Get

        Set(value As Decimal)
            pPrecio = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Highlights the box and selects all its text so typing replaces the shown price; DoEvents
    ''' forces the repaint immediately.
    ''' </summary>
    Private Sub tbPrecio_GotFocus(sender As Object, e As EventArgs) Handles tbPrecio.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        sender.select()
        sender.selectall()
        sender.refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Enter accepts, Backspace passes, a second decimal point is refused (with 9.99 in the box,
    ''' typing . is suppressed), and other keys stay only when SoloNumeros returns the same code.
    ''' </summary>
    Private Sub tbPrecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbPrecio.KeyPress
        Dim Valor As Decimal, KeyAscii As Short

        KeyAscii = Asc(UCase(e.KeyChar))
        If IsNumeric(tbPrecio.Text) Then Valor = CDec(tbPrecio.Text)
        If KeyAscii = 13 Then
            btnAceptarClick()
        ElseIf KeyAscii = 8 Then
        Else
            If KeyAscii = 46 Then
                If tbPrecio.Text.Trim.Count(Function(c As Char) c = "."c) > 0 Then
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

    Private Sub frmCapturarPrecio_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Prefills only positive prices; 1234.5 shows as 1,234.50, with two to six decimals.
        If pPrecio > 0 Then
            tbPrecio.Text = Format(pPrecio, "###,###,##0.00####")
            tbPrecio.Select()
            tbPrecio.Focus()
        End If
    End Sub

    Private Sub tbPrecio_LostFocus(sender As Object, e As EventArgs) Handles tbPrecio.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    ''' <summary>
    ''' Empty or non-numeric text yields 0; the dialog hides and closes (Mono re-enables its owner only
    ''' when a modal dialog closes), and Precio stays readable, as closing a dialog does not dispose it.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim Precio As Decimal = 0

        If IsNumeric(tbPrecio.Text) Then Precio = CDec(tbPrecio.Text)
        pPrecio = Precio

        Me.Hide()
        Me.Close()
    End Sub
End Class
