<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadoDeCuenta
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UcEstadoDeCuenta1 = New ucEstadoDeCuenta()
        Me.SuspendLayout()
        '
        'UcEstadoDeCuenta1
        '
        Me.UcEstadoDeCuenta1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcEstadoDeCuenta1.Location = New System.Drawing.Point(0, 0)
        Me.UcEstadoDeCuenta1.Name = "UcEstadoDeCuenta1"
        Me.UcEstadoDeCuenta1.Size = New System.Drawing.Size(949, 444)
        Me.UcEstadoDeCuenta1.TabIndex = 0
        '
        'frmEstadoDeCuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(949, 444)
        Me.Controls.Add(Me.UcEstadoDeCuenta1)
        Me.Name = "frmEstadoDeCuenta"
        Me.Text = "Estado de cuenta"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcEstadoDeCuenta1 As ucEstadoDeCuenta
End Class
