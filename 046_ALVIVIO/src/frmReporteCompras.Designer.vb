<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteCompras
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteCompras))
        Me.UcRepAlamacenCompras1 = New alveZo.ucRepAlamacenCompras()
        Me.SuspendLayout()
        '
        'UcRepAlamacenCompras1
        '
        Me.UcRepAlamacenCompras1.Cursor = System.Windows.Forms.Cursors.Default
        Me.UcRepAlamacenCompras1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcRepAlamacenCompras1.Location = New System.Drawing.Point(0, 0)
        Me.UcRepAlamacenCompras1.Margin = New System.Windows.Forms.Padding(5)
        Me.UcRepAlamacenCompras1.Name = "UcRepAlamacenCompras1"
        Me.UcRepAlamacenCompras1.Size = New System.Drawing.Size(1296, 690)
        Me.UcRepAlamacenCompras1.TabIndex = 0
        '
        'frmReporteCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1296, 690)
        Me.Controls.Add(Me.UcRepAlamacenCompras1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmReporteCompras"
        Me.Text = "Reporte Compras"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcRepAlamacenCompras1 As alveZo.ucRepAlamacenCompras
End Class
