<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarCotizacion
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
        Me.UcBuscarCotizacion1 = New clsBuscarCotizacion.ucBuscarCotizacion()
        Me.SuspendLayout()
        '
        'UcBuscarCotizacion1
        '
        Me.UcBuscarCotizacion1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcBuscarCotizacion1.Location = New System.Drawing.Point(0, 0)
        Me.UcBuscarCotizacion1.Name = "UcBuscarCotizacion1"
        Me.UcBuscarCotizacion1.Size = New System.Drawing.Size(517, 344)
        Me.UcBuscarCotizacion1.TabIndex = 0
        '
        'frmBuscarCotizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 344)
        Me.Controls.Add(Me.UcBuscarCotizacion1)
        Me.KeyPreview = True
        Me.Name = "frmBuscarCotizacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BUSCAR COTIZACION"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcBuscarCotizacion1 As clsBuscarCotizacion.ucBuscarCotizacion
End Class
