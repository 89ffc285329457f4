''' <summary>
''' Host of 102's ucFondoDeCaja, shown as a dialog after frmAbrirCaja: the till's opening float
''' (or its increments, once open) is captured and recorded, and it closes when the control is left.
''' </summary>
Public Class frmFondoDeCaja
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcFondoDeCaja1 As teldeTec.ucFondoDeCaja

    Public Sub New()
        Me.UcFondoDeCaja1 = New teldeTec.ucFondoDeCaja
        Me.SuspendLayout()
        Me.UcFondoDeCaja1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcFondoDeCaja1.Name = "UcFondoDeCaja1"
        Me.ClientSize = New System.Drawing.Size(312, 311)
        Me.Controls.Add(Me.UcFondoDeCaja1)
        Me.Name = "frmFondoDeCaja"
        Me.Text = "Fondo de caja"
        Me.ResumeLayout(False)
    End Sub

    Private Sub UcFondoDeCaja1_SalirDelControl() Handles UcFondoDeCaja1.SalirDelControl
        Me.Close()
    End Sub
End Class
