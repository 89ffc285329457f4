<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarClaveProductoSAT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuscarClaveProductoSAT))
        Me.UcBuscarCodProdSAT1 = New clsBuscarCodProdSAT.ucBuscarCodProdSAT
        Me.SuspendLayout()
        '
        'UcBuscarCodProdSAT1
        '
        Me.UcBuscarCodProdSAT1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcBuscarCodProdSAT1.Location = New System.Drawing.Point(0, 0)
        Me.UcBuscarCodProdSAT1.Name = "UcBuscarCodProdSAT1"
        Me.UcBuscarCodProdSAT1.Size = New System.Drawing.Size(530, 507)
        Me.UcBuscarCodProdSAT1.TabIndex = 0
        '
        'frmBuscarClaveProductoSAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 507)
        Me.Controls.Add(Me.UcBuscarCodProdSAT1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBuscarClaveProductoSAT"
        Me.Text = "Buscar Clave Producto SAT"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcBuscarCodProdSAT1 As clsBuscarCodProdSAT.ucBuscarCodProdSAT
End Class
