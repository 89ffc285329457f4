''' <summary>
''' On-screen numeric keypad (056 frmTecladoNumerico, ucCaja, ucCotizador): digits and the decimal
''' point go into the TextBox held in CampoDestino the way ucTecladoAlfanumerico does it, Retroceso
''' removes the last character and Enter sends a real Enter to the box. TecladoNEP says whether the
''' on-screen keyboard is in use; the host reads it.
''' </summary>
Public Class ucTecladoNumerico
    Inherits System.Windows.Forms.UserControl

    Private _CampoDestino As TextBox
    Private _TecladoNEP As Boolean = False
    Private ReadOnly Teclas As New TableLayoutPanel

    Property CampoDestino() As TextBox
        Get
            Return _CampoDestino
        End Get
        Set(value As TextBox)
            _CampoDestino = value
        End Set
    End Property

    Property TecladoNEP() As Boolean
        Get
            Return _TecladoNEP
        End Get
        Set(value As Boolean)
            _TecladoNEP = value
        End Set
    End Property

    Public Sub New()
        Teclas.Dock = DockStyle.Fill
        ' Three columns by five rows. The twelve keys added below fill the first four rows, and
        ' Enter takes the fifth across all three columns.
        Teclas.ColumnCount = 3
        Teclas.RowCount = 5
        For i As Integer = 0 To 2
            Teclas.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Next
        For i As Integer = 0 To 4
            Teclas.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0!))
        Next
        ' TableLayoutPanel places controls left to right, row by row, in the order they are added.
        ' This array's order therefore is the layout: 7 8 9, 4 5 6, 1 2 3, 0 . ←.
        For Each Texto As String In {"7", "8", "9", "4", "5", "6", "1", "2", "3", "0", ".", "←"}
            Teclas.Controls.Add(NuevaTecla(Texto))
        Next
        Dim Enter As Button = NuevaTecla("Enter")
        Teclas.Controls.Add(Enter)
        Teclas.SetColumnSpan(Enter, 3)
        Controls.Add(Teclas)
        Size = New Size(272, 224)
    End Sub

    Private Function NuevaTecla(Texto As String) As Button
        ' A key's Text is both what gets typed and what Tecla_Click switches on, so renaming a
        ' caption changes its behaviour.
        Dim Tecla As New Button With {.Text = Texto, .Dock = DockStyle.Fill, .Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold), .TabStop = False}
        AddHandler Tecla.Click, AddressOf Tecla_Click
        Return Tecla
    End Function

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        ' With no CampoDestino, every key does nothing.
        If CampoDestino Is Nothing Then Exit Sub
        Select Case CType(sender, Button).Text
            Case "←"
                If CampoDestino.Text.Length > 0 Then
                    CampoDestino.Text = CampoDestino.Text.Substring(0, CampoDestino.Text.Length - 1)
                    CampoDestino.SelectionStart = CampoDestino.Text.Length
                End If
            Case "Enter"
                ' The box gets the focus before SendKeys so the Enter reaches it rather than the
                ' key.
                CampoDestino.Focus()
                SendKeys.Send("{ENTER}")
            Case Else
                ' Selected text is replaced; otherwise the character is appended at the end
                ' whatever the caret position. "12" with "2" selected plus 5 gives "15"; "12"
                ' without a selection gives "125".
                If CampoDestino.SelectedText.Length > 0 Then
                    CampoDestino.SelectedText = CType(sender, Button).Text
                Else
                    CampoDestino.Text &= CType(sender, Button).Text
                End If
                CampoDestino.Focus()
                CampoDestino.SelectionStart = CampoDestino.Text.Length
        End Select
    End Sub
End Class
