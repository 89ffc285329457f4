<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarPorProducto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuscarPorProducto))
        Me.UcBuscarXP1 = New clsBuscarXP.ucBuscarXP
        Me.SuspendLayout()
        '
        'UcBuscarXP1
        '
        Me.UcBuscarXP1.Location = New System.Drawing.Point(0, 0)
        Me.UcBuscarXP1.Name = "UcBuscarXP1"
        Me.UcBuscarXP1.Size = New System.Drawing.Size(745, 166)
        Me.UcBuscarXP1.TabIndex = 0
        '
        'frmBuscarPorProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 169)
        Me.Controls.Add(Me.UcBuscarXP1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuscarPorProducto"
        Me.Text = "Buscar por Producto"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcBuscarXP1 As clsBuscarXP.ucBuscarXP
End Class
