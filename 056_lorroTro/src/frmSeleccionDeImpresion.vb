Partial Public Class frmSeleccionDeImpresion

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Hides instead of closing when the control reports it is done, keeping this instance for
    ''' reuse.
    ''' </summary>
    Private Sub UcSeleccionDeImpresion1_SalirDeSeleccionDeImpresion() Handles UcSeleccionDeImpresion1.SalirDeSeleccionDeImpresion
        Me.Hide()

    End Sub
    Private Sub UcSeleccionDeImpresion1_CambioDeTamaño() Handles UcSeleccionDeImpresion1.CambioDeTamaño
        ' Form height counts the title bar and borders, so 40 is added to the control's
        ' vertical size; for example, TamañoVertical 100 gives a form height of 140.
        Me.Height = UcSeleccionDeImpresion1.TamañoVertical + 40

    End Sub
    Private Sub frmSeleccionDeImpresion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' With KeyPreview on, Escape (character 27) hides the form even while the embedded
        ' control has focus.
        Select Case CShort(Asc(e.KeyChar))
            Case Keys.Escape
                Me.Hide()
        End Select
    End Sub
End Class
