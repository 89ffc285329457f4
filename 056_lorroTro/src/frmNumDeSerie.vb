''' <summary>
''' Host of ucNumDeSerie (written from ucCaja's call): lists the product's serial numbers when
''' shown and closes when one is chosen or the choice is left.
''' </summary>
Public Class frmNumDeSerie
    Inherits Form

    Public WithEvents UcNumDeSerie1 As New ucNumDeSerie With {.Dock = DockStyle.Fill}

    Public Sub New()
        Name = "frmNumDeSerie"
        Text = "NUMERO DE SERIE"
        ClientSize = New Size(300, 260)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(UcNumDeSerie1)
    End Sub

    Private Sub frmNumDeSerie_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        UcNumDeSerie1.InicializarControl()
    End Sub

    Private Sub UcNumDeSerie1_SeleccionTerminada() Handles UcNumDeSerie1.SeleccionTerminada
        Close()
    End Sub
End Class
