Public Class frmSeleccionDeImpresion

    ''' <summary>
    ''' Hiding the form keeps the form and its selection control alive; a dialog shown modally is not
    ''' disposed when it closes, so Close after it only ends ShowDialog, which Mono needs to give the
    ''' owner input back.
    ''' </summary>
    Private Sub UcSeleccionDeImpresion1_SalirDeSeleccionDeImpresion() Handles UcSeleccionDeImpresion1.SalirDeSeleccionDeImpresion
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Height includes the title bar and borders, so 40 pixels are added to the control's height;
    ''' for example, a TamañoVertical of 133 gives a form height of 173.
    ''' </summary>
    Private Sub UcSeleccionDeImpresion1_CambioDeTamaño() Handles UcSeleccionDeImpresion1.CambioDeTamaño
        Me.Height = (UcSeleccionDeImpresion1.TamañoVertical + 40)
    End Sub

End Class
