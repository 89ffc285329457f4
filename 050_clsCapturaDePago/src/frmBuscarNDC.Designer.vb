<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarNDC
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
        Me.UcBuscarNDC1 = New clsBuscarNDC.ucBuscarNDC()
        Me.SuspendLayout()
        '
        'UcBuscarNDC1
        '
        Me.UcBuscarNDC1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UcBuscarNDC1.Location = New System.Drawing.Point(0, 0)
        Me.UcBuscarNDC1.Name = "UcBuscarNDC1"
        Me.UcBuscarNDC1.Size = New System.Drawing.Size(517, 324)
        Me.UcBuscarNDC1.TabIndex = 0
        '
        'frmBuscarNDC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 322)
        Me.Controls.Add(Me.UcBuscarNDC1)
        Me.Name = "frmBuscarNDC"
        Me.Text = "frmBuscarNDC"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcBuscarNDC1 As clsBuscarNDC.ucBuscarNDC
End Class
