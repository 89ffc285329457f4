<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIngresarCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIngresarCompra))
        Me.UcIngresarCompra1 = New velraTec.ucIngresarCompra()
        Me.SuspendLayout()
        '
        'UcIngresarCompra1
        '
        Me.UcIngresarCompra1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcIngresarCompra1.Location = New System.Drawing.Point(0, 0)
        Me.UcIngresarCompra1.Name = "UcIngresarCompra1"
        Me.UcIngresarCompra1.Size = New System.Drawing.Size(961, 546)
        Me.UcIngresarCompra1.TabIndex = 0
        '
        'frmIngresarCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 545)
        Me.Controls.Add(Me.UcIngresarCompra1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIngresarCompra"
        Me.Text = "Ingresar Compra"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcIngresarCompra1 As velraTec.ucIngresarCompra
End Class
