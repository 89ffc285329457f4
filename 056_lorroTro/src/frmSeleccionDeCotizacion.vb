Partial Public Class frmSeleccionDeCotizacion

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Hides and closes the form when the embedded control signals exit; closed from ShowDialog,
    ''' the instance is not disposed, so the caller still reads the control.
    ''' </summary>
    Private Sub UcSeleccionDeCotizacion1_SalirDeSeleccionDeImpresion() Handles UcSeleccionDeCotizacion1.SalirDeSeleccionDeImpresion
        Me.Hide()
        ' Closed after hiding, so Mono gives input back to the screen that asked.
        Me.Close()

    End Sub
    Private Sub frmSeleccionDeCotizacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so the form sees keys typed inside the embedded control; Escape
        ' (character 27, equal to Keys.Escape) hides it.
        Select Case CShort(Asc(e.KeyChar))
            Case Keys.Escape
                Me.Hide()
                Me.Close()
        End Select
    End Sub
End Class
