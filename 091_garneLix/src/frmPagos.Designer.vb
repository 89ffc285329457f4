<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPagos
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
        Me.UcPagos1 = New ucPagos()
        Me.SuspendLayout()
        '
        'UcPagos1
        '
        Me.UcPagos1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPagos1.Location = New System.Drawing.Point(0, 0)
        Me.UcPagos1.Name = "UcPagos1"
        Me.UcPagos1.Size = New System.Drawing.Size(610, 306)
        Me.UcPagos1.TabIndex = 0
        '
        'frmPagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 306)
        Me.Controls.Add(Me.UcPagos1)
        Me.Name = "frmPagos"
        Me.Text = "Pagos"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcPagos1 As ucPagos
End Class
