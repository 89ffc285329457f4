''' <summary>
''' Host of ucCorteDeCaja, the cut of one till, that ucListaDeCajas (and 056's till) open: the
''' caller sets the control's properties and shows the form; the control loads the day's
''' movements when it loads.
''' </summary>
Public Class frmCorteDeCaja
    Inherits System.Windows.Forms.Form

    Public WithEvents UcCorteDeCaja1 As ucCorteDeCaja

    Public Sub New()
        Me.UcCorteDeCaja1 = New ucCorteDeCaja
        Me.SuspendLayout()
        Me.UcCorteDeCaja1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCorteDeCaja1.Name = "UcCorteDeCaja1"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.UcCorteDeCaja1)
        Me.Name = "frmCorteDeCaja"
        Me.Text = "Corte de caja"
        Me.ResumeLayout(False)
    End Sub
End Class
