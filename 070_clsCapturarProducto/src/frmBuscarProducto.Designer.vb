<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarProducto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuscarProducto))
        Me.UcBuscarP1 = New clsBuscarP.ucBuscarP()
        Me.SuspendLayout()
        '
        'UcBuscarP1
        '
        Me.UcBuscarP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcBuscarP1.Location = New System.Drawing.Point(0, 0)
        Me.UcBuscarP1.Name = "UcBuscarP1"
        Me.UcBuscarP1.Size = New System.Drawing.Size(826, 436)
        Me.UcBuscarP1.TabIndex = 0
        '
        'frmBuscarProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 436)
        Me.Controls.Add(Me.UcBuscarP1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmBuscarProducto"
        Me.Text = "Buscar Producto"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcBuscarP1 As clsBuscarP.ucBuscarP
End Class
