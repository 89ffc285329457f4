<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKitDeProductos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKitDeProductos))
        Me.UcKits1 = New ralleDex.ucKits()
        Me.SuspendLayout()
        '
        'UcKits1
        '
        Me.UcKits1.Cursor = System.Windows.Forms.Cursors.Default
        Me.UcKits1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcKits1.Location = New System.Drawing.Point(0, 0)
        Me.UcKits1.Name = "UcKits1"
        Me.UcKits1.Size = New System.Drawing.Size(875, 502)
        Me.UcKits1.TabIndex = 0
        '
        'frmKitDeProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 502)
        Me.Controls.Add(Me.UcKits1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKitDeProductos"
        Me.Text = "Kit de productos"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcKits1 As ralleDex.ucKits
End Class
