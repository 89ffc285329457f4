''' <summary>
''' On-screen Enter key that 056's caja and cotizador place beside a combo (ComboDestino): a press
''' gives the combo the focus and sends it a real Enter. TecladoEEP says whether the on-screen
''' keyboard is in use; the host reads it.
''' </summary>
Public Class ucTeclaEnter
    Inherits System.Windows.Forms.UserControl

    Private _ComboDestino As ComboBox
    Private _TecladoEEP As Boolean = False
    Private WithEvents btnEnter As New Button

    Property ComboDestino() As ComboBox
        Get
            Return _ComboDestino
        End Get
        Set(value As ComboBox)
            _ComboDestino = value
        End Set
    End Property

    Property TecladoEEP() As Boolean
        Get
            Return _TecladoEEP
        End Get
        Set(value As Boolean)
            _TecladoEEP = value
        End Set
    End Property

    Public Sub New()
        btnEnter.Dock = DockStyle.Fill
        btnEnter.Text = "Enter"
        btnEnter.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
        btnEnter.TabStop = False
        Controls.Add(btnEnter)
        Size = New Size(62, 92)
    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        If ComboDestino IsNot Nothing Then
            ComboDestino.Focus()
            SendKeys.Send("{ENTER}")
        End If
    End Sub
End Class
