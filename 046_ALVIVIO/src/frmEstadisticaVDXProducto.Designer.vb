<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticaVDXProducto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticaVDXProducto))
        Me.UcVentasDiarias1 = New callaLor.ucVentasDiarias()
        Me.SuspendLayout()
        '
        'UcVentasDiarias1
        '
        Me.UcVentasDiarias1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcVentasDiarias1.Location = New System.Drawing.Point(0, 0)
        Me.UcVentasDiarias1.Name = "UcVentasDiarias1"
        Me.UcVentasDiarias1.Size = New System.Drawing.Size(680, 458)
        Me.UcVentasDiarias1.TabIndex = 0
        '
        'frmEstadisticaVDXProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 458)
        Me.Controls.Add(Me.UcVentasDiarias1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEstadisticaVDXProducto"
        Me.Text = "Estadistica Ventas Diarias por Producto"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcVentasDiarias1 As callaLor.ucVentasDiarias
End Class
