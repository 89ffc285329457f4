''' <summary>
''' Shows the progress of a long task. ValorMinimo and ValorMaximo only store their values, so they
''' must be set before Load copies them to pbAvance, while Valor updates the bar at once.
''' </summary>
Public Class frmProgressBar
    Private pValorMinimo As Integer = 0
    Private pValorMaximo As Integer = 0
    Private pValor As Integer = 0

    Private Sub frmProgressBar_Load(sender As Object, e As EventArgs) Handles Me.Load
        pbAvance.Minimum = pValorMinimo
        pbAvance.Maximum = pValorMaximo
        ' Raised to Minimum because a lower Value throws.
        pbAvance.Value = Math.Max(pValor, pbAvance.Minimum)

        lblProcesados.Text = pValorMinimo : lblProcesados.Refresh()
        lblProcesar.Text = pValorMaximo : lblProcesar.Refresh()
    End Sub

    WriteOnly Property ValorMinimo As Integer
        Set(value As Integer)
            pValorMinimo = value
        End Set
    End Property
    WriteOnly Property ValorMaximo As Integer
        Set(value As Integer)
            pValorMaximo = value
        End Set
    End Property
    WriteOnly Property Valor As Integer
        Set(value As Integer)
            pValor = value
            pbAvance.Value = pValor

            lblProcesados.Text = pValor
            ' Lets the form repaint while the caller's loop holds the UI thread.
            Application.DoEvents()
        End Set
    End Property
End Class
