''' <summary>
''' Notice shown after sign-in (tbDisparaMSG_TextChanged) with the payables and receivables that are
''' overdue, due today and due later.
''' </summary>
Public Class frmMensaje
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller sets all six balances before showing the form. As the Load text pairs them, R is
    ''' overdue, H is due today and F is due later, for payables and for receivables.
    ''' </summary>
    Public Property SaldoPorPagarR As Decimal
    Public Property SaldoPorPagarH As Decimal
    Public Property SaldoPorPagarF As Decimal
    Public Property SaldoPorCobrarR As Decimal
    Public Property SaldoPorCobrarH As Decimal
    Public Property SaldoPorCobrarF As Decimal

    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

    Public Sub New()
        lblMensaje = New System.Windows.Forms.Label
        btnAceptar = New System.Windows.Forms.Button
        SuspendLayout()
        lblMensaje.Location = New Point(12, 12)
        lblMensaje.Size = New Size(396, 150)
        ' A fixed-width font keeps the amounts lined up, because every label before them is padded
        ' to the same eleven characters.
        lblMensaje.Font = New Font("Courier New", 9.75!)
        btnAceptar.Location = New Point(333, 170)
        btnAceptar.Size = New Size(75, 25)
        btnAceptar.Text = "Aceptar"
        ' With this result set, the button closes the form when it is shown modally, and
        ' AcceptButton lets Enter do the same.
        btnAceptar.DialogResult = DialogResult.OK
        ClientSize = New Size(420, 207)
        Controls.Add(lblMensaje)
        Controls.Add(btnAceptar)
        AcceptButton = btnAceptar
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Name = "frmMensaje"
        Text = "SALDOS POR PAGAR Y POR COBRAR"
        ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' The text is built at Load rather than in the constructor, so balances set after New but
    ''' before showing are the ones displayed. Each is formatted with the shared currency mask
    ''' MascaraMonedaCS.
    ''' </summary>
    Private Sub frmMensaje_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMensaje.Text = "CUENTAS POR PAGAR" & vbCrLf &
                          "  Retrasado: " & Format(SaldoPorPagarR, MascaraMonedaCS) & vbCrLf &
                          "  Hoy:       " & Format(SaldoPorPagarH, MascaraMonedaCS) & vbCrLf &
                          "  Futuro:    " & Format(SaldoPorPagarF, MascaraMonedaCS) & vbCrLf & vbCrLf &
                          "CUENTAS POR COBRAR" & vbCrLf &
                          "  Retrasado: " & Format(SaldoPorCobrarR, MascaraMonedaCS) & vbCrLf &
                          "  Hoy:       " & Format(SaldoPorCobrarH, MascaraMonedaCS) & vbCrLf &
                          "  Futuro:    " & Format(SaldoPorCobrarF, MascaraMonedaCS)
    End Sub
End Class
