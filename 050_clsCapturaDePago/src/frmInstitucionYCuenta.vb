''' <summary>
''' Form class with a handler wired to btnRegistrar's Click event.
''' </summary>
Public Class frmInstitucionYCuenta

    Private Sub btnRegistrar_Click(sender As System.Object, e As System.EventArgs) Handles btnRegistrar.Click

    End Sub
End Class
