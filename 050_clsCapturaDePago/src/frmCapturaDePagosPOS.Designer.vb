<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturaDePagosPOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapturaDePagosPOS))
        Me.UcCapturaDePagosPOS1 = New clsCapturaDePago.ucCapturaDePagosPOS()
        Me.SuspendLayout()
        '
        'UcCapturaDePagosPOS1
        '
        Me.UcCapturaDePagosPOS1.Location = New System.Drawing.Point(0, 0)
        Me.UcCapturaDePagosPOS1.Name = "UcCapturaDePagosPOS1"
        Me.UcCapturaDePagosPOS1.Size = New System.Drawing.Size(492, 247)
        Me.UcCapturaDePagosPOS1.TabIndex = 0
        '
        'frmCapturaDePagosPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 244)
        Me.Controls.Add(Me.UcCapturaDePagosPOS1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(506, 283)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(506, 283)
        Me.Name = "frmCapturaDePagosPOS"
        Me.Text = "Captura de Pagos Productos o Servicios"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcCapturaDePagosPOS1 As clsCapturaDePago.ucCapturaDePagosPOS
End Class
