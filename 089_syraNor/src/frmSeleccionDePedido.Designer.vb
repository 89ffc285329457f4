<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionDePedido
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionDePedido))
        Me.UcSeleccionDePedido1 = New valvoTra.ucSeleccionDePedido()
        Me.SuspendLayout()
        '
        'UcSeleccionDePedido1
        '
        Me.UcSeleccionDePedido1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UcSeleccionDePedido1.Location = New System.Drawing.Point(1, 0)
        Me.UcSeleccionDePedido1.Name = "UcSeleccionDePedido1"
        Me.UcSeleccionDePedido1.Size = New System.Drawing.Size(471, 170)
        Me.UcSeleccionDePedido1.TabIndex = 0
        '
        'frmSeleccionDePedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 172)
        Me.Controls.Add(Me.UcSeleccionDePedido1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionDePedido"
        Me.Text = "Selección de Pedido"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcSeleccionDePedido1 As valvoTra.ucSeleccionDePedido
End Class
