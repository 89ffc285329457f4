<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMembreteYLeyendaNDC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMembreteYLeyendaNDC))
        Me.UcMembreteYLeyenda1 = New lorleBex.ucMembreteYLeyenda()
        Me.SuspendLayout()
        '
        'UcMembreteYLeyenda1
        '
        Me.UcMembreteYLeyenda1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UcMembreteYLeyenda1.Location = New System.Drawing.Point(0, 0)
        Me.UcMembreteYLeyenda1.Name = "UcMembreteYLeyenda1"
        Me.UcMembreteYLeyenda1.Size = New System.Drawing.Size(506, 487)
        Me.UcMembreteYLeyenda1.TabIndex = 0
        '
        'frmMembreteYLeyendaNDC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 488)
        Me.Controls.Add(Me.UcMembreteYLeyenda1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMembreteYLeyendaNDC"
        Me.Text = "Membrete y Leyenda Nota de crédito"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcMembreteYLeyenda1 As lorleBex.ucMembreteYLeyenda
End Class
