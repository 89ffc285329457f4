<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturarSubProducto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapturarSubProducto))
        Me.UcCapturarSubProducto1 = New clsCapturarSubProducto.ucCapturarSubProducto()
        Me.SuspendLayout()
        '
        'UcCapturarSubProducto1
        '
        Me.UcCapturarSubProducto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCapturarSubProducto1.Location = New System.Drawing.Point(0, 0)
        Me.UcCapturarSubProducto1.Name = "UcCapturarSubProducto1"
        Me.UcCapturarSubProducto1.Size = New System.Drawing.Size(797, 192)
        Me.UcCapturarSubProducto1.TabIndex = 0
        '
        'frmCapturarSubProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 192)
        Me.Controls.Add(Me.UcCapturarSubProducto1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCapturarSubProducto"
        Me.Text = "Capturar Sub Producto"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcCapturarSubProducto1 As clsCapturarSubProducto.ucCapturarSubProducto
End Class
