<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarPorProductoPOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuscarPorProductoPOS))
        Me.UcBuscarXPOS1 = New clsBuscarXP.ucBuscarXPOS
        Me.SuspendLayout()
        '
        'UcBuscarXPOS1
        '
        Me.UcBuscarXPOS1.Location = New System.Drawing.Point(0, 0)
        Me.UcBuscarXPOS1.Name = "UcBuscarXPOS1"
        Me.UcBuscarXPOS1.Size = New System.Drawing.Size(745, 166)
        Me.UcBuscarXPOS1.TabIndex = 0
        '
        'frmBuscarPorProductoPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 169)
        Me.Controls.Add(Me.UcBuscarXPOS1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmBuscarPorProductoPOS"
        Me.Text = "Buscar por Producto o Servicio"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcBuscarXPOS1 As clsBuscarXP.ucBuscarXPOS
End Class
