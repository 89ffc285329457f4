''' <summary>
''' Host of ucConsultaFDPAbonoVenta, the payment breakdown of a sale or payment that 051's sale
''' viewer opens (MostrarFormasDePago): the caller sets the control's properties, calls its
''' InicializarControl and shows the form as a dialog.
''' </summary>
Public Class frmFormasDePago
    Inherits System.Windows.Forms.Form

    Public WithEvents UcConsultaFDPAbonoVenta1 As ucConsultaFDPAbonoVenta

    Public Sub New()
        Me.UcConsultaFDPAbonoVenta1 = New ucConsultaFDPAbonoVenta
        Me.SuspendLayout()
        Me.UcConsultaFDPAbonoVenta1.Location = New System.Drawing.Point(0, 0)
        Me.UcConsultaFDPAbonoVenta1.Name = "UcConsultaFDPAbonoVenta1"
        Me.UcConsultaFDPAbonoVenta1.Size = New System.Drawing.Size(673, 337)
        Me.UcConsultaFDPAbonoVenta1.TabIndex = 0
        Me.ClientSize = New System.Drawing.Size(673, 337)
        Me.Controls.Add(Me.UcConsultaFDPAbonoVenta1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormasDePago"
        Me.Text = "Formas de pago"
        Me.ResumeLayout(False)
    End Sub
End Class
