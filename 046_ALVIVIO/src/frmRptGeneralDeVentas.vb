''' <summary>
''' Resizes the general sales module to track the window on every resize.
''' </summary>
Public Class frmRptGeneralDeVentas
    Private Sub frmRptGeneralDeVentas_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' Uses outer form size, so a 1300x750 window gives 1280x705.
            UcGeneralDeVentas1.Width = Me.Width - 20
            UcGeneralDeVentas1.Height = Me.Height - 45

        Catch ex As Exception

        End Try
    End Sub
End Class
