''' <summary>
''' Explains a sale's payment method (the SAT's PUE or PPD) where a sale is shown: 051's viewer,
''' 077's cancellation, 103's reprint and 044 open it and show the labels of the sale's method.
''' </summary>
Public Class frmMetodoDePago
    Inherits System.Windows.Forms.Form

    Public lblPUE As New Label With {.Name = "lblPUE", .Text = "PUE", .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold), .Location = New Point(12, 12), .AutoSize = True}
    Public lblPUEDescripcion As New Label With {.Name = "lblPUEDescripcion", .Text = "PAGO EN UNA SOLA EXHIBICION", .Location = New Point(80, 18), .AutoSize = True}
    Public lblPPD As New Label With {.Name = "lblPPD", .Text = "PPD", .Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold), .Location = New Point(12, 44), .AutoSize = True}
    Public lblPPDDescripcion As New Label With {.Name = "lblPPDDescripcion", .Text = "PAGO EN PARCIALIDADES O DIFERIDO", .Location = New Point(80, 50), .AutoSize = True}

    Public Sub New()
        Me.Controls.AddRange({lblPUE, lblPUEDescripcion, lblPPD, lblPPDDescripcion})
        Me.ClientSize = New Size(360, 84)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMetodoDePago"
        Me.Text = "Método de pago"
    End Sub
End Class
