''' <summary>
''' Asks for a quantity of pieces to return and hands it back to the caller. The caller sets Piezas,
''' and optionally LimiteMaximo, then shows the form. Accepting stores the typed quantity in Piezas,
''' sets tbSalir to "A" and hides the form. Escape sets tbSalir to "S", so the caller can read both
''' Piezas and tbSalir after the form hides. When LimiteMaximo is above zero, a quantity larger than
''' the current Piezas is refused and the form stays open.
''' </summary>
Public Class frmPiezasADevolver
    Private pPiezas As Integer = 0
    Private pLimiteMaximo As Integer = 0

    Public Property Piezas() As Integer
        Get
            Return Me.pPiezas
        End Get
        Set(ByVal value As Integer)
            Me.pPiezas = value
            ' The box shows three decimals, so 5 appears as "5.000".
            tbCantidad.Text = Format(value, "###,###,###,##0.000")
        End Set
    End Property

    Public WriteOnly Property LimiteMaximo() As Integer
        Set(ByVal value As Integer)
            Me.pLimiteMaximo = value
        End Set
    End Property

    ''' <summary>
    ''' Text that is not numeric counts as 0, and CInt rounds decimals. For example, with Piezas = 5
    ''' and a limit of 5, typing 7 is refused, while typing "3" stores 3.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim varcan As Integer = 0

        If IsNumeric(tbCantidad.Text) Then varcan = CInt(tbCantidad.Text)
        If Me.pLimiteMaximo > 0 Then
            If varcan > Me.pPiezas Then
                MsgBox("No se permite devolver más piezas de las que fueron compradas o haya en existencia. Verifique.", vbCritical, "DEVOLUCION > COMPRA/EXISTENCIA")
                tbCantidad.Select()
                tbCantidad.Focus()
                Exit Sub
            Else
                pPiezas = varcan
                ' "A" marks an accepted quantity. Hidden and closed (Mono ends a modal dialog only when it
                ' closes); a dialog shown modally is not disposed on closing, so Piezas and tbSalir can
                ' still be read.
                tbSalir.Text = "A"
                Me.Hide()
                Me.Close()
            End If
        Else
            pPiezas = varcan
            tbSalir.Text = "A"
            Me.Hide()
            Me.Close()
        End If
    End Sub

    Private Sub tbCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCantidad.GotFocus
        Try
            tbCantidad.SelectAll()
            tbCantidad.BackColor = Color.Yellow
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmPiezasADevolver_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                tbSalir.Text = "S"
                Hide()
                Close()
        End Select
    End Sub

    Private Sub tbCantidad_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCantidad.KeyPress
        ' Works on the upper-cased character code. 27 is Escape and 13 is Enter.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))

        Select Case KeyAscii
            Case 27
                ' Unlike the form's Escape handler, this leaves tbSalir as it is.
                Me.Hide()
                Me.Close()
            Case 13
                Call btnAceptar_Click(sender, e)
            Case Else
                ' A key is dropped when the shared SoloNumeros helper returns a different code for
                ' it.
                If KeyAscii <> mdlDefinicionesGlobales.oProcGenerales.SoloNumeros(KeyAscii, True) Then e.Handled = True
        End Select
    End Sub

    Private Sub frmPiezasADevolver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to "S", so closing without accepting reads as a cancel.
        tbSalir.Text = "S"
    End Sub

    Private Sub tbCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCantidad.LostFocus
        Try
            tbCantidad.SelectAll()
            tbCantidad.BackColor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub
End Class
